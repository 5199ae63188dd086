<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLabelPrint
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLabelPrint))
        Me.pnPreview = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.pnInfo = New System.Windows.Forms.Panel()
        Me.cboLabel = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbl = New System.Windows.Forms.Label()
        Me.txtCountAll = New Quariza.VistaBox()
        Me.txtCountHeight = New Quariza.VistaBox()
        Me.txtLocationY = New Quariza.VistaBox()
        Me.txtSizeHeight = New Quariza.VistaBox()
        Me.txtCountWidth = New Quariza.VistaBox()
        Me.txtStartCount = New Quariza.VistaBox()
        Me.txtGapWidth = New Quariza.VistaBox()
        Me.txtLocationX = New Quariza.VistaBox()
        Me.txtGapHeight = New Quariza.VistaBox()
        Me.txtSizeWidth = New Quariza.VistaBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnPreview
        '
        Me.pnPreview.BackColor = System.Drawing.Color.White
        Me.pnPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnPreview.Location = New System.Drawing.Point(432, 32)
        Me.pnPreview.Name = "pnPreview"
        Me.pnPreview.Size = New System.Drawing.Size(210, 297)
        Me.pnPreview.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Navy
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(432, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(210, 21)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "미리보기"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnInfo
        '
        Me.pnInfo.BackColor = System.Drawing.Color.White
        Me.pnInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnInfo.Controls.Add(Me.cboLabel)
        Me.pnInfo.Controls.Add(Me.Label18)
        Me.pnInfo.Controls.Add(Me.Label8)
        Me.pnInfo.Controls.Add(Me.Label16)
        Me.pnInfo.Controls.Add(Me.Label10)
        Me.pnInfo.Controls.Add(Me.Label9)
        Me.pnInfo.Controls.Add(Me.Label13)
        Me.pnInfo.Controls.Add(Me.Label2)
        Me.pnInfo.Controls.Add(Me.Label7)
        Me.pnInfo.Controls.Add(Me.Label12)
        Me.pnInfo.Controls.Add(Me.Label1)
        Me.pnInfo.Controls.Add(Me.Label15)
        Me.pnInfo.Controls.Add(Me.Label6)
        Me.pnInfo.Controls.Add(Me.Label4)
        Me.pnInfo.Controls.Add(Me.Label3)
        Me.pnInfo.Controls.Add(Me.Label14)
        Me.pnInfo.Controls.Add(Me.Label11)
        Me.pnInfo.Controls.Add(Me.lbl)
        Me.pnInfo.Controls.Add(Me.txtCountAll)
        Me.pnInfo.Controls.Add(Me.txtCountHeight)
        Me.pnInfo.Controls.Add(Me.txtLocationY)
        Me.pnInfo.Controls.Add(Me.txtSizeHeight)
        Me.pnInfo.Controls.Add(Me.txtCountWidth)
        Me.pnInfo.Controls.Add(Me.txtStartCount)
        Me.pnInfo.Controls.Add(Me.txtGapWidth)
        Me.pnInfo.Controls.Add(Me.txtLocationX)
        Me.pnInfo.Controls.Add(Me.txtGapHeight)
        Me.pnInfo.Controls.Add(Me.txtSizeWidth)
        Me.pnInfo.Location = New System.Drawing.Point(8, 8)
        Me.pnInfo.Name = "pnInfo"
        Me.pnInfo.Size = New System.Drawing.Size(416, 320)
        Me.pnInfo.TabIndex = 0
        '
        'cboLabel
        '
        Me.cboLabel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLabel.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboLabel.FormattingEnabled = True
        Me.cboLabel.Location = New System.Drawing.Point(104, 24)
        Me.cboLabel.Name = "cboLabel"
        Me.cboLabel.Size = New System.Drawing.Size(216, 20)
        Me.cboLabel.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(320, 198)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(24, 21)
        Me.Label18.TabIndex = 24
        Me.Label18.Text = "개"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(240, 198)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 21)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "="
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(160, 256)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(32, 21)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "번"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(160, 168)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 21)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "mm"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(160, 136)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 21)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "mm"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(240, 72)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 21)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "mm"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(240, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 21)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "mm"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(160, 198)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 21)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "X"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(160, 72)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 21)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = ","
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(160, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 21)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "X"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(16, 256)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 21)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "시작라벨:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(16, 200)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 21)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "개수:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(16, 168)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 21)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "가로간격:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(16, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 21)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "세로간격:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(16, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 21)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "라벨지선택:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(16, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 21)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "시작작좌표:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl
        '
        Me.lbl.BackColor = System.Drawing.Color.Transparent
        Me.lbl.Location = New System.Drawing.Point(16, 104)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(88, 21)
        Me.lbl.TabIndex = 7
        Me.lbl.Text = "라벨사이즈:"
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCountAll
        '
        Me.txtCountAll.fnInputAutoComma = True
        Me.txtCountAll.fnInputDecimalPoint = False
        Me.txtCountAll.fnInputMinus = False
        Me.txtCountAll.fnInputNumber = True
        Me.txtCountAll.fnInputPlus = False
        Me.txtCountAll.fnInputRequire = False
        Me.txtCountAll.fnSetBackColorChange = True
        Me.txtCountAll.fnSetEnterToTabTF = False
        Me.txtCountAll.fnTextDefault = ""
        Me.txtCountAll.ForeColor = System.Drawing.Color.Black
        Me.txtCountAll.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCountAll.Location = New System.Drawing.Point(264, 198)
        Me.txtCountAll.MaxLength = 10
        Me.txtCountAll.Name = "txtCountAll"
        Me.txtCountAll.ReadOnly = True
        Me.txtCountAll.Size = New System.Drawing.Size(56, 21)
        Me.txtCountAll.TabIndex = 23
        Me.txtCountAll.TabStop = False
        Me.txtCountAll.Text = "15"
        Me.txtCountAll.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCountHeight
        '
        Me.txtCountHeight.fnInputAutoComma = True
        Me.txtCountHeight.fnInputDecimalPoint = False
        Me.txtCountHeight.fnInputMinus = False
        Me.txtCountHeight.fnInputNumber = True
        Me.txtCountHeight.fnInputPlus = False
        Me.txtCountHeight.fnInputRequire = False
        Me.txtCountHeight.fnSetBackColorChange = True
        Me.txtCountHeight.fnSetEnterToTabTF = False
        Me.txtCountHeight.fnTextDefault = ""
        Me.txtCountHeight.ForeColor = System.Drawing.Color.Black
        Me.txtCountHeight.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCountHeight.Location = New System.Drawing.Point(184, 198)
        Me.txtCountHeight.MaxLength = 10
        Me.txtCountHeight.Name = "txtCountHeight"
        Me.txtCountHeight.ReadOnly = True
        Me.txtCountHeight.Size = New System.Drawing.Size(56, 21)
        Me.txtCountHeight.TabIndex = 21
        Me.txtCountHeight.TabStop = False
        Me.txtCountHeight.Text = "15"
        Me.txtCountHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLocationY
        '
        Me.txtLocationY.fnInputAutoComma = True
        Me.txtLocationY.fnInputDecimalPoint = True
        Me.txtLocationY.fnInputMinus = False
        Me.txtLocationY.fnInputNumber = True
        Me.txtLocationY.fnInputPlus = False
        Me.txtLocationY.fnInputRequire = False
        Me.txtLocationY.fnSetBackColorChange = True
        Me.txtLocationY.fnSetEnterToTabTF = False
        Me.txtLocationY.fnTextDefault = ""
        Me.txtLocationY.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtLocationY.Location = New System.Drawing.Point(184, 72)
        Me.txtLocationY.MaxLength = 10
        Me.txtLocationY.Name = "txtLocationY"
        Me.txtLocationY.Size = New System.Drawing.Size(56, 21)
        Me.txtLocationY.TabIndex = 5
        Me.txtLocationY.Text = "15"
        Me.txtLocationY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSizeHeight
        '
        Me.txtSizeHeight.fnInputAutoComma = True
        Me.txtSizeHeight.fnInputDecimalPoint = True
        Me.txtSizeHeight.fnInputMinus = False
        Me.txtSizeHeight.fnInputNumber = True
        Me.txtSizeHeight.fnInputPlus = False
        Me.txtSizeHeight.fnInputRequire = False
        Me.txtSizeHeight.fnSetBackColorChange = True
        Me.txtSizeHeight.fnSetEnterToTabTF = False
        Me.txtSizeHeight.fnTextDefault = ""
        Me.txtSizeHeight.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSizeHeight.Location = New System.Drawing.Point(184, 104)
        Me.txtSizeHeight.MaxLength = 10
        Me.txtSizeHeight.Name = "txtSizeHeight"
        Me.txtSizeHeight.Size = New System.Drawing.Size(56, 21)
        Me.txtSizeHeight.TabIndex = 10
        Me.txtSizeHeight.Text = "15"
        Me.txtSizeHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCountWidth
        '
        Me.txtCountWidth.fnInputAutoComma = True
        Me.txtCountWidth.fnInputDecimalPoint = False
        Me.txtCountWidth.fnInputMinus = False
        Me.txtCountWidth.fnInputNumber = True
        Me.txtCountWidth.fnInputPlus = False
        Me.txtCountWidth.fnInputRequire = False
        Me.txtCountWidth.fnSetBackColorChange = True
        Me.txtCountWidth.fnSetEnterToTabTF = False
        Me.txtCountWidth.fnTextDefault = ""
        Me.txtCountWidth.ForeColor = System.Drawing.Color.Black
        Me.txtCountWidth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCountWidth.Location = New System.Drawing.Point(104, 198)
        Me.txtCountWidth.MaxLength = 10
        Me.txtCountWidth.Name = "txtCountWidth"
        Me.txtCountWidth.ReadOnly = True
        Me.txtCountWidth.Size = New System.Drawing.Size(56, 21)
        Me.txtCountWidth.TabIndex = 19
        Me.txtCountWidth.TabStop = False
        Me.txtCountWidth.Text = "15"
        Me.txtCountWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStartCount
        '
        Me.txtStartCount.fnInputAutoComma = True
        Me.txtStartCount.fnInputDecimalPoint = False
        Me.txtStartCount.fnInputMinus = False
        Me.txtStartCount.fnInputNumber = True
        Me.txtStartCount.fnInputPlus = False
        Me.txtStartCount.fnInputRequire = False
        Me.txtStartCount.fnSetBackColorChange = True
        Me.txtStartCount.fnSetEnterToTabTF = False
        Me.txtStartCount.fnTextDefault = ""
        Me.txtStartCount.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtStartCount.Location = New System.Drawing.Point(104, 256)
        Me.txtStartCount.MaxLength = 10
        Me.txtStartCount.Name = "txtStartCount"
        Me.txtStartCount.Size = New System.Drawing.Size(56, 21)
        Me.txtStartCount.TabIndex = 26
        Me.txtStartCount.Text = "1"
        Me.txtStartCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGapWidth
        '
        Me.txtGapWidth.fnInputAutoComma = True
        Me.txtGapWidth.fnInputDecimalPoint = True
        Me.txtGapWidth.fnInputMinus = False
        Me.txtGapWidth.fnInputNumber = True
        Me.txtGapWidth.fnInputPlus = False
        Me.txtGapWidth.fnInputRequire = False
        Me.txtGapWidth.fnSetBackColorChange = True
        Me.txtGapWidth.fnSetEnterToTabTF = False
        Me.txtGapWidth.fnTextDefault = ""
        Me.txtGapWidth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtGapWidth.Location = New System.Drawing.Point(104, 168)
        Me.txtGapWidth.MaxLength = 10
        Me.txtGapWidth.Name = "txtGapWidth"
        Me.txtGapWidth.Size = New System.Drawing.Size(56, 21)
        Me.txtGapWidth.TabIndex = 16
        Me.txtGapWidth.Text = "15"
        Me.txtGapWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLocationX
        '
        Me.txtLocationX.fnInputAutoComma = True
        Me.txtLocationX.fnInputDecimalPoint = True
        Me.txtLocationX.fnInputMinus = False
        Me.txtLocationX.fnInputNumber = True
        Me.txtLocationX.fnInputPlus = False
        Me.txtLocationX.fnInputRequire = False
        Me.txtLocationX.fnSetBackColorChange = True
        Me.txtLocationX.fnSetEnterToTabTF = False
        Me.txtLocationX.fnTextDefault = ""
        Me.txtLocationX.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtLocationX.Location = New System.Drawing.Point(104, 72)
        Me.txtLocationX.MaxLength = 10
        Me.txtLocationX.Name = "txtLocationX"
        Me.txtLocationX.Size = New System.Drawing.Size(56, 21)
        Me.txtLocationX.TabIndex = 3
        Me.txtLocationX.Text = "15"
        Me.txtLocationX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGapHeight
        '
        Me.txtGapHeight.fnInputAutoComma = True
        Me.txtGapHeight.fnInputDecimalPoint = True
        Me.txtGapHeight.fnInputMinus = False
        Me.txtGapHeight.fnInputNumber = True
        Me.txtGapHeight.fnInputPlus = False
        Me.txtGapHeight.fnInputRequire = False
        Me.txtGapHeight.fnSetBackColorChange = True
        Me.txtGapHeight.fnSetEnterToTabTF = False
        Me.txtGapHeight.fnTextDefault = ""
        Me.txtGapHeight.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtGapHeight.Location = New System.Drawing.Point(104, 136)
        Me.txtGapHeight.MaxLength = 10
        Me.txtGapHeight.Name = "txtGapHeight"
        Me.txtGapHeight.Size = New System.Drawing.Size(56, 21)
        Me.txtGapHeight.TabIndex = 13
        Me.txtGapHeight.Text = "15"
        Me.txtGapHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSizeWidth
        '
        Me.txtSizeWidth.fnInputAutoComma = True
        Me.txtSizeWidth.fnInputDecimalPoint = True
        Me.txtSizeWidth.fnInputMinus = False
        Me.txtSizeWidth.fnInputNumber = True
        Me.txtSizeWidth.fnInputPlus = False
        Me.txtSizeWidth.fnInputRequire = False
        Me.txtSizeWidth.fnSetBackColorChange = True
        Me.txtSizeWidth.fnSetEnterToTabTF = False
        Me.txtSizeWidth.fnTextDefault = ""
        Me.txtSizeWidth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSizeWidth.Location = New System.Drawing.Point(104, 104)
        Me.txtSizeWidth.MaxLength = 10
        Me.txtSizeWidth.Name = "txtSizeWidth"
        Me.txtSizeWidth.Size = New System.Drawing.Size(56, 21)
        Me.txtSizeWidth.TabIndex = 8
        Me.txtSizeWidth.Text = "15"
        Me.txtSizeWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(554, 335)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 24)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "취소"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(458, 335)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 24)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "출력(&S)"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmLabelPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(649, 366)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnInfo)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.pnPreview)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmLabelPrint"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "인쇄설정"
        Me.pnInfo.ResumeLayout(False)
        Me.pnInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnPreview As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents pnInfo As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents txtSizeHeight As Quariza.VistaBox
    Friend WithEvents txtSizeWidth As Quariza.VistaBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtCountAll As Quariza.VistaBox
    Friend WithEvents txtCountHeight As Quariza.VistaBox
    Friend WithEvents txtLocationY As Quariza.VistaBox
    Friend WithEvents txtCountWidth As Quariza.VistaBox
    Friend WithEvents txtGapWidth As Quariza.VistaBox
    Friend WithEvents txtLocationX As Quariza.VistaBox
    Friend WithEvents txtGapHeight As Quariza.VistaBox
    Friend WithEvents cboLabel As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtStartCount As Quariza.VistaBox
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
End Class
