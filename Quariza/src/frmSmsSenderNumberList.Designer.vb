<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSmsSenderNumberList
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
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSmsSenderNumberList))
        Me.pnlInfo = New Quariza.VistaFlatPanel()
        Me.btnUserNameAuthRemove = New Quariza.PriviNixButtonTop()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ClDottedLine1 = New Quariza.clDottedLine()
        Me.txtNameAuthText = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.btnUserEmailAuth = New Quariza.PriviNixButtonTop()
        Me.btnUserNameAuth = New Quariza.PriviNixButtonTop()
        Me.btnSendNumRemove = New Quariza.PriviNixButtonTop()
        Me.btnSendNumModify = New Quariza.PriviNixButtonTop()
        Me.btnSendNumAdd = New Quariza.PriviNixButtonTop()
        Me.lvSenderNum = New Quariza.VistaList()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pnlInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Enabled = False
        Me.btnOk.Location = New System.Drawing.Point(440, 408)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(536, 408)
        Me.btnCancel.TabIndex = 2
        '
        'pnlInfo
        '
        Me.pnlInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pnlInfo.Controls.Add(Me.btnUserNameAuthRemove)
        Me.pnlInfo.Controls.Add(Me.Label1)
        Me.pnlInfo.Controls.Add(Me.ClDottedLine1)
        Me.pnlInfo.Controls.Add(Me.txtNameAuthText)
        Me.pnlInfo.Controls.Add(Me.Label80)
        Me.pnlInfo.Controls.Add(Me.btnUserEmailAuth)
        Me.pnlInfo.Controls.Add(Me.btnUserNameAuth)
        Me.pnlInfo.Controls.Add(Me.btnSendNumRemove)
        Me.pnlInfo.Controls.Add(Me.btnSendNumModify)
        Me.pnlInfo.Controls.Add(Me.btnSendNumAdd)
        Me.pnlInfo.Controls.Add(Me.lvSenderNum)
        Me.pnlInfo.fnColorType = Quariza.VistaFlatPanel.ColorType.Blue
        Me.pnlInfo.fnSetText = "SMS 문자 전송을 위한 번호를 등록/관리합니다."
        Me.pnlInfo.fnTitleVisibleTF = True
        Me.pnlInfo.Location = New System.Drawing.Point(8, 8)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.pnlInfo.Size = New System.Drawing.Size(616, 392)
        Me.pnlInfo.TabIndex = 0
        '
        'btnUserNameAuthRemove
        '
        Me.btnUserNameAuthRemove.fnSoftButton = False
        Me.btnUserNameAuthRemove.Image = CType(resources.GetObject("btnUserNameAuthRemove.Image"), System.Drawing.Image)
        Me.btnUserNameAuthRemove.Location = New System.Drawing.Point(496, 78)
        Me.btnUserNameAuthRemove.Name = "btnUserNameAuthRemove"
        Me.btnUserNameAuthRemove.SetImageXGap = 0
        Me.btnUserNameAuthRemove.SetImageYGap = 0
        Me.btnUserNameAuthRemove.SetXGap = 0
        Me.btnUserNameAuthRemove.SetYGap = 0
        Me.btnUserNameAuthRemove.Size = New System.Drawing.Size(104, 24)
        Me.btnUserNameAuthRemove.TabIndex = 11
        Me.btnUserNameAuthRemove.Text = "인증 삭제"
        Me.btnUserNameAuthRemove.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 21)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "발신 번호 목록"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ClDottedLine1
        '
        Me.ClDottedLine1.BackColor = System.Drawing.Color.Transparent
        Me.ClDottedLine1.BackgroundImage = CType(resources.GetObject("ClDottedLine1.BackgroundImage"), System.Drawing.Image)
        Me.ClDottedLine1.Location = New System.Drawing.Point(16, 120)
        Me.ClDottedLine1.Name = "ClDottedLine1"
        Me.ClDottedLine1.Size = New System.Drawing.Size(584, 9)
        Me.ClDottedLine1.TabIndex = 9
        Me.ClDottedLine1.TabStop = False
        '
        'txtNameAuthText
        '
        Me.txtNameAuthText.BackColor = System.Drawing.Color.Transparent
        Me.txtNameAuthText.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtNameAuthText.ForeColor = System.Drawing.Color.Black
        Me.txtNameAuthText.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtNameAuthText.Location = New System.Drawing.Point(16, 79)
        Me.txtNameAuthText.Name = "txtNameAuthText"
        Me.txtNameAuthText.Size = New System.Drawing.Size(488, 23)
        Me.txtNameAuthText.TabIndex = 8
        Me.txtNameAuthText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.Transparent
        Me.Label80.ForeColor = System.Drawing.Color.Black
        Me.Label80.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label80.Location = New System.Drawing.Point(16, 40)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(560, 32)
        Me.Label80.TabIndex = 0
        Me.Label80.Text = "정보통신망법 개정에 따라 문자 메시지 전송시 발신번호 인증 절차를 거치도록 하고 있" & _
    "습니다." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "발신번호는 최대 10개까지 등록할 수 있습니다."
        '
        'btnUserEmailAuth
        '
        Me.btnUserEmailAuth.Enabled = False
        Me.btnUserEmailAuth.fnSoftButton = False
        Me.btnUserEmailAuth.Image = CType(resources.GetObject("btnUserEmailAuth.Image"), System.Drawing.Image)
        Me.btnUserEmailAuth.Location = New System.Drawing.Point(128, 352)
        Me.btnUserEmailAuth.Name = "btnUserEmailAuth"
        Me.btnUserEmailAuth.SetImageXGap = 0
        Me.btnUserEmailAuth.SetImageYGap = 0
        Me.btnUserEmailAuth.SetXGap = 0
        Me.btnUserEmailAuth.SetYGap = 0
        Me.btnUserEmailAuth.Size = New System.Drawing.Size(104, 24)
        Me.btnUserEmailAuth.TabIndex = 3
        Me.btnUserEmailAuth.Text = "이메일 인증"
        Me.btnUserEmailAuth.UseVisualStyleBackColor = True
        '
        'btnUserNameAuth
        '
        Me.btnUserNameAuth.fnSoftButton = False
        Me.btnUserNameAuth.Image = CType(resources.GetObject("btnUserNameAuth.Image"), System.Drawing.Image)
        Me.btnUserNameAuth.Location = New System.Drawing.Point(16, 352)
        Me.btnUserNameAuth.Name = "btnUserNameAuth"
        Me.btnUserNameAuth.SetImageXGap = 0
        Me.btnUserNameAuth.SetImageYGap = 0
        Me.btnUserNameAuth.SetXGap = 0
        Me.btnUserNameAuth.SetYGap = 0
        Me.btnUserNameAuth.Size = New System.Drawing.Size(104, 24)
        Me.btnUserNameAuth.TabIndex = 2
        Me.btnUserNameAuth.Text = "본인 확인"
        Me.btnUserNameAuth.UseVisualStyleBackColor = True
        '
        'btnSendNumRemove
        '
        Me.btnSendNumRemove.Enabled = False
        Me.btnSendNumRemove.fnSoftButton = False
        Me.btnSendNumRemove.Location = New System.Drawing.Point(520, 352)
        Me.btnSendNumRemove.Name = "btnSendNumRemove"
        Me.btnSendNumRemove.SetImageXGap = 0
        Me.btnSendNumRemove.SetImageYGap = 0
        Me.btnSendNumRemove.SetXGap = 0
        Me.btnSendNumRemove.SetYGap = 0
        Me.btnSendNumRemove.Size = New System.Drawing.Size(80, 24)
        Me.btnSendNumRemove.TabIndex = 6
        Me.btnSendNumRemove.Text = "삭제"
        Me.btnSendNumRemove.UseVisualStyleBackColor = True
        '
        'btnSendNumModify
        '
        Me.btnSendNumModify.Enabled = False
        Me.btnSendNumModify.fnSoftButton = False
        Me.btnSendNumModify.Location = New System.Drawing.Point(432, 352)
        Me.btnSendNumModify.Name = "btnSendNumModify"
        Me.btnSendNumModify.SetImageXGap = 0
        Me.btnSendNumModify.SetImageYGap = 0
        Me.btnSendNumModify.SetXGap = 0
        Me.btnSendNumModify.SetYGap = 0
        Me.btnSendNumModify.Size = New System.Drawing.Size(80, 24)
        Me.btnSendNumModify.TabIndex = 5
        Me.btnSendNumModify.Text = "수정"
        Me.btnSendNumModify.UseVisualStyleBackColor = True
        '
        'btnSendNumAdd
        '
        Me.btnSendNumAdd.Enabled = False
        Me.btnSendNumAdd.fnSoftButton = False
        Me.btnSendNumAdd.Image = CType(resources.GetObject("btnSendNumAdd.Image"), System.Drawing.Image)
        Me.btnSendNumAdd.Location = New System.Drawing.Point(304, 352)
        Me.btnSendNumAdd.Name = "btnSendNumAdd"
        Me.btnSendNumAdd.SetImageXGap = 0
        Me.btnSendNumAdd.SetImageYGap = 0
        Me.btnSendNumAdd.SetXGap = 0
        Me.btnSendNumAdd.SetYGap = 0
        Me.btnSendNumAdd.Size = New System.Drawing.Size(120, 24)
        Me.btnSendNumAdd.TabIndex = 4
        Me.btnSendNumAdd.Text = "발신번호 등록"
        Me.btnSendNumAdd.UseVisualStyleBackColor = True
        '
        'lvSenderNum
        '
        Me.lvSenderNum.AllowColumnReorder = True
        Me.lvSenderNum.BackColor = System.Drawing.SystemColors.Window
        Me.lvSenderNum.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.lvSenderNum.Enabled = False
        Me.lvSenderNum.fnAutoSizeColumn = False
        Me.lvSenderNum.fnAutoSort = True
        Me.lvSenderNum.fnAutoSortEndUpdate = True
        Me.lvSenderNum.fnCurrentIndex = -1
        Me.lvSenderNum.fnCurrentListItemKey = ""
        Me.lvSenderNum.fnSelectedIndex = -1
        Me.lvSenderNum.fnSetColumnSizeSaveTF = True
        Me.lvSenderNum.fnUseFilterTF = False
        Me.lvSenderNum.fnUseFinderTF = False
        Me.lvSenderNum.fnUseHideTF = False
        Me.lvSenderNum.FullRowSelect = True
        Me.lvSenderNum.GridLines = True
        Me.lvSenderNum.HideSelection = False
        Me.lvSenderNum.Location = New System.Drawing.Point(16, 168)
        Me.lvSenderNum.Name = "lvSenderNum"
        Me.lvSenderNum.Size = New System.Drawing.Size(584, 176)
        Me.lvSenderNum.TabIndex = 1
        Me.lvSenderNum.UseCompatibleStateImageBehavior = False
        Me.lvSenderNum.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "발신번호 이름"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "발신번호"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "사용"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "차단"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "등록일자"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 100
        '
        'frmSmsSenderNumberList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(632, 440)
        Me.Controls.Add(Me.pnlInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSmsSenderNumberList"
        Me.Text = "발신번호 등록"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.pnlInfo, 0)
        Me.pnlInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlInfo As Quariza.VistaFlatPanel
    Friend WithEvents lvSenderNum As Quariza.VistaList
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnUserEmailAuth As Quariza.PriviNixButtonTop
    Friend WithEvents btnUserNameAuth As Quariza.PriviNixButtonTop
    Friend WithEvents btnSendNumRemove As Quariza.PriviNixButtonTop
    Friend WithEvents btnSendNumModify As Quariza.PriviNixButtonTop
    Friend WithEvents btnSendNumAdd As Quariza.PriviNixButtonTop
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents btnUserNameAuthRemove As Quariza.PriviNixButtonTop
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ClDottedLine1 As Quariza.clDottedLine
    Friend WithEvents txtNameAuthText As System.Windows.Forms.Label
End Class
