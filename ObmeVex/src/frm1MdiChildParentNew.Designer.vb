<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm1MdiChildParentNew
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm1MdiChildParentNew))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.imgList2_18 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlStatus = New System.Windows.Forms.Panel()
        Me.lblText5 = New System.Windows.Forms.Label()
        Me.lblText4 = New System.Windows.Forms.Label()
        Me.lblText3 = New System.Windows.Forms.Label()
        Me.lblText2 = New System.Windows.Forms.Label()
        Me.lblText1 = New System.Windows.Forms.Label()
        Me.lblSpilt0 = New System.Windows.Forms.Label()
        Me.pnlContents = New System.Windows.Forms.Panel()
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.btnSearch = New Quariza.PriviNixButtonMini()
        Me.txtKeyword = New Quariza.VistaBox()
        Me.pnTopButton = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnParentDelete = New Quariza.PriviNixButtonTop()
        Me.btnParentSave = New Quariza.PriviNixButtonTop()
        Me.btnParentInit = New Quariza.PriviNixButtonTop()
        Me.btnParentExcel = New Quariza.PriviNixButtonTop()
        Me.btnParentRefresh = New Quariza.PriviNixButtonTop()
        Me.btnParentClose = New Quariza.PriviNixButtonTop()
        Me.btnParentPrint = New Quariza.PriviNixButtonTop()
        Me.pnlStatus.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.pnTopButton.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnlStatus
        '
        Me.pnlStatus.BackColor = System.Drawing.Color.SlateGray
        Me.pnlStatus.Controls.Add(Me.lblText5)
        Me.pnlStatus.Controls.Add(Me.lblText4)
        Me.pnlStatus.Controls.Add(Me.lblText3)
        Me.pnlStatus.Controls.Add(Me.lblText2)
        Me.pnlStatus.Controls.Add(Me.lblText1)
        Me.pnlStatus.Controls.Add(Me.lblSpilt0)
        Me.pnlStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlStatus.Location = New System.Drawing.Point(0, 640)
        Me.pnlStatus.Name = "pnlStatus"
        Me.pnlStatus.Size = New System.Drawing.Size(1256, 26)
        Me.pnlStatus.TabIndex = 3
        '
        'lblText5
        '
        Me.lblText5.BackColor = System.Drawing.Color.Transparent
        Me.lblText5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblText5.ForeColor = System.Drawing.Color.White
        Me.lblText5.Image = My.Resources.Resources.bottom_size1
        Me.lblText5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblText5.Location = New System.Drawing.Point(744, 0)
        Me.lblText5.Name = "lblText5"
        Me.lblText5.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.lblText5.Size = New System.Drawing.Size(512, 26)
        Me.lblText5.TabIndex = 5
        Me.lblText5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblText4
        '
        Me.lblText4.BackColor = System.Drawing.Color.Transparent
        Me.lblText4.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblText4.ForeColor = System.Drawing.Color.White
        Me.lblText4.Image = My.Resources.Resources.bottom_splitter
        Me.lblText4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblText4.Location = New System.Drawing.Point(560, 0)
        Me.lblText4.Name = "lblText4"
        Me.lblText4.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.lblText4.Size = New System.Drawing.Size(184, 26)
        Me.lblText4.TabIndex = 4
        Me.lblText4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblText3
        '
        Me.lblText3.BackColor = System.Drawing.Color.Transparent
        Me.lblText3.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblText3.ForeColor = System.Drawing.Color.White
        Me.lblText3.Image = My.Resources.Resources.bottom_splitter
        Me.lblText3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblText3.Location = New System.Drawing.Point(376, 0)
        Me.lblText3.Name = "lblText3"
        Me.lblText3.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.lblText3.Size = New System.Drawing.Size(184, 26)
        Me.lblText3.TabIndex = 3
        Me.lblText3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblText2
        '
        Me.lblText2.BackColor = System.Drawing.Color.Transparent
        Me.lblText2.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblText2.ForeColor = System.Drawing.Color.White
        Me.lblText2.Image = My.Resources.Resources.bottom_splitter
        Me.lblText2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblText2.Location = New System.Drawing.Point(192, 0)
        Me.lblText2.Name = "lblText2"
        Me.lblText2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.lblText2.Size = New System.Drawing.Size(184, 26)
        Me.lblText2.TabIndex = 2
        Me.lblText2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblText1
        '
        Me.lblText1.BackColor = System.Drawing.Color.Transparent
        Me.lblText1.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblText1.ForeColor = System.Drawing.Color.White
        Me.lblText1.Image = My.Resources.Resources.bottom_splitter
        Me.lblText1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblText1.Location = New System.Drawing.Point(8, 0)
        Me.lblText1.Name = "lblText1"
        Me.lblText1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.lblText1.Size = New System.Drawing.Size(184, 26)
        Me.lblText1.TabIndex = 1
        Me.lblText1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSpilt0
        '
        Me.lblSpilt0.BackColor = System.Drawing.Color.Transparent
        Me.lblSpilt0.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblSpilt0.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblSpilt0.Location = New System.Drawing.Point(0, 0)
        Me.lblSpilt0.Name = "lblSpilt0"
        Me.lblSpilt0.Size = New System.Drawing.Size(8, 26)
        Me.lblSpilt0.TabIndex = 0
        Me.lblSpilt0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlContents
        '
        Me.pnlContents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlContents.Location = New System.Drawing.Point(8, 96)
        Me.pnlContents.Name = "pnlContents"
        Me.pnlContents.Size = New System.Drawing.Size(1240, 536)
        Me.pnlContents.TabIndex = 2
        '
        'pnlSearch
        '
        Me.pnlSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlSearch.BackgroundImage = CType(resources.GetObject("pnlSearch.BackgroundImage"), System.Drawing.Image)
        Me.pnlSearch.Controls.Add(Me.btnSearch)
        Me.pnlSearch.Controls.Add(Me.txtKeyword)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearch.Location = New System.Drawing.Point(0, 48)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(1256, 40)
        Me.pnlSearch.TabIndex = 1
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.ButtonEnabled = True
        Me.btnSearch.ButtonType = 0
        Me.btnSearch.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.조회
        Me.btnSearch.Location = New System.Drawing.Point(944, 10)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(40, 21)
        Me.btnSearch.TabIndex = 3
        '
        'txtKeyword
        '
        Me.txtKeyword.fnAutoTrimTF = True
        Me.txtKeyword.fnInputAutoComma = False
        Me.txtKeyword.fnInputDecimalPoint = False
        Me.txtKeyword.fnInputMinus = False
        Me.txtKeyword.fnInputNumber = False
        Me.txtKeyword.fnInputPlus = False
        Me.txtKeyword.fnInputRequire = False
        Me.txtKeyword.fnSetBackColorChange = True
        Me.txtKeyword.fnSetEnterToTabTF = False
        Me.txtKeyword.fnTextDefault = ""
        Me.txtKeyword.Location = New System.Drawing.Point(816, 10)
        Me.txtKeyword.MaxLength = 100
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(129, 21)
        Me.txtKeyword.TabIndex = 0
        '
        'pnTopButton
        '
        Me.pnTopButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.pnTopButton.BackgroundImage = CType(resources.GetObject("pnTopButton.BackgroundImage"), System.Drawing.Image)
        Me.pnTopButton.Controls.Add(Me.Panel1)
        Me.pnTopButton.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTopButton.Location = New System.Drawing.Point(0, 0)
        Me.pnTopButton.Name = "pnTopButton"
        Me.pnTopButton.Size = New System.Drawing.Size(1256, 48)
        Me.pnTopButton.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.Controls.Add(Me.btnParentDelete)
        Me.Panel1.Controls.Add(Me.btnParentSave)
        Me.Panel1.Controls.Add(Me.btnParentInit)
        Me.Panel1.Controls.Add(Me.btnParentExcel)
        Me.Panel1.Controls.Add(Me.btnParentRefresh)
        Me.Panel1.Controls.Add(Me.btnParentClose)
        Me.Panel1.Controls.Add(Me.btnParentPrint)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1256, 48)
        Me.Panel1.TabIndex = 0
        '
        'btnParentDelete
        '
        Me.btnParentDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnParentDelete.fnSoftButton = True
        Me.btnParentDelete.Image = My.Resources.Resources.delete
        Me.btnParentDelete.Location = New System.Drawing.Point(272, 8)
        Me.btnParentDelete.Name = "btnParentDelete"
        Me.btnParentDelete.SetImageXGap = 0
        Me.btnParentDelete.SetImageYGap = 0
        Me.btnParentDelete.SetXGap = 8
        Me.btnParentDelete.SetYGap = 0
        Me.btnParentDelete.Size = New System.Drawing.Size(80, 32)
        Me.btnParentDelete.TabIndex = 7
        Me.btnParentDelete.Text = "삭제"
        Me.btnParentDelete.UseVisualStyleBackColor = False
        '
        'btnParentSave
        '
        Me.btnParentSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnParentSave.fnSoftButton = True
        Me.btnParentSave.Image = CType(resources.GetObject("btnParentSave.Image"), System.Drawing.Image)
        Me.btnParentSave.Location = New System.Drawing.Point(184, 8)
        Me.btnParentSave.Name = "btnParentSave"
        Me.btnParentSave.SetImageXGap = 0
        Me.btnParentSave.SetImageYGap = 0
        Me.btnParentSave.SetXGap = 8
        Me.btnParentSave.SetYGap = 0
        Me.btnParentSave.Size = New System.Drawing.Size(80, 32)
        Me.btnParentSave.TabIndex = 6
        Me.btnParentSave.Text = "저장"
        Me.btnParentSave.UseVisualStyleBackColor = False
        '
        'btnParentInit
        '
        Me.btnParentInit.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnParentInit.fnSoftButton = True
        Me.btnParentInit.Image = CType(resources.GetObject("btnParentInit.Image"), System.Drawing.Image)
        Me.btnParentInit.Location = New System.Drawing.Point(96, 8)
        Me.btnParentInit.Name = "btnParentInit"
        Me.btnParentInit.SetImageXGap = 0
        Me.btnParentInit.SetImageYGap = 0
        Me.btnParentInit.SetXGap = 8
        Me.btnParentInit.SetYGap = 0
        Me.btnParentInit.Size = New System.Drawing.Size(80, 32)
        Me.btnParentInit.TabIndex = 5
        Me.btnParentInit.Text = "추가"
        Me.btnParentInit.UseVisualStyleBackColor = False
        '
        'btnParentExcel
        '
        Me.btnParentExcel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnParentExcel.fnSoftButton = True
        Me.btnParentExcel.Image = CType(resources.GetObject("btnParentExcel.Image"), System.Drawing.Image)
        Me.btnParentExcel.Location = New System.Drawing.Point(448, 8)
        Me.btnParentExcel.Name = "btnParentExcel"
        Me.btnParentExcel.SetImageXGap = 0
        Me.btnParentExcel.SetImageYGap = 0
        Me.btnParentExcel.SetXGap = 8
        Me.btnParentExcel.SetYGap = 0
        Me.btnParentExcel.Size = New System.Drawing.Size(80, 32)
        Me.btnParentExcel.TabIndex = 3
        Me.btnParentExcel.Text = "엑셀"
        Me.btnParentExcel.UseVisualStyleBackColor = False
        '
        'btnParentRefresh
        '
        Me.btnParentRefresh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnParentRefresh.fnSoftButton = True
        Me.btnParentRefresh.Image = CType(resources.GetObject("btnParentRefresh.Image"), System.Drawing.Image)
        Me.btnParentRefresh.Location = New System.Drawing.Point(8, 8)
        Me.btnParentRefresh.Name = "btnParentRefresh"
        Me.btnParentRefresh.SetImageXGap = 0
        Me.btnParentRefresh.SetImageYGap = 0
        Me.btnParentRefresh.SetXGap = 8
        Me.btnParentRefresh.SetYGap = 0
        Me.btnParentRefresh.Size = New System.Drawing.Size(80, 32)
        Me.btnParentRefresh.TabIndex = 0
        Me.btnParentRefresh.Text = "조회"
        Me.btnParentRefresh.UseVisualStyleBackColor = False
        '
        'btnParentClose
        '
        Me.btnParentClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnParentClose.fnSoftButton = True
        Me.btnParentClose.Image = CType(resources.GetObject("btnParentClose.Image"), System.Drawing.Image)
        Me.btnParentClose.Location = New System.Drawing.Point(536, 8)
        Me.btnParentClose.Name = "btnParentClose"
        Me.btnParentClose.SetImageXGap = 0
        Me.btnParentClose.SetImageYGap = 0
        Me.btnParentClose.SetXGap = 8
        Me.btnParentClose.SetYGap = 0
        Me.btnParentClose.Size = New System.Drawing.Size(80, 32)
        Me.btnParentClose.TabIndex = 2
        Me.btnParentClose.Text = "창닫기"
        Me.btnParentClose.UseVisualStyleBackColor = False
        '
        'btnParentPrint
        '
        Me.btnParentPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnParentPrint.fnSoftButton = True
        Me.btnParentPrint.Image = CType(resources.GetObject("btnParentPrint.Image"), System.Drawing.Image)
        Me.btnParentPrint.Location = New System.Drawing.Point(360, 8)
        Me.btnParentPrint.Name = "btnParentPrint"
        Me.btnParentPrint.SetImageXGap = 0
        Me.btnParentPrint.SetImageYGap = 0
        Me.btnParentPrint.SetXGap = 8
        Me.btnParentPrint.SetYGap = 0
        Me.btnParentPrint.Size = New System.Drawing.Size(80, 32)
        Me.btnParentPrint.TabIndex = 1
        Me.btnParentPrint.Text = "출력"
        Me.btnParentPrint.UseVisualStyleBackColor = False
        '
        'frm1MdiChildParentNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1256, 666)
        Me.Controls.Add(Me.pnlContents)
        Me.Controls.Add(Me.pnlSearch)
        Me.Controls.Add(Me.pnTopButton)
        Me.Controls.Add(Me.pnlStatus)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm1MdiChildParentNew"
        Me.Text = "frm1MdiChildParentNew"
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.pnTopButton.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents imgList2_18 As System.Windows.Forms.ImageList
    Public WithEvents pnlStatus As System.Windows.Forms.Panel
    Public WithEvents lblText5 As System.Windows.Forms.Label
    Public WithEvents lblText4 As System.Windows.Forms.Label
    Public WithEvents lblText3 As System.Windows.Forms.Label
    Public WithEvents lblText2 As System.Windows.Forms.Label
    Public WithEvents lblText1 As System.Windows.Forms.Label
    Friend WithEvents lblSpilt0 As System.Windows.Forms.Label
    Public WithEvents pnlSearch As System.Windows.Forms.Panel
    Public WithEvents txtKeyword As Quariza.VistaBox
    Public WithEvents pnTopButton As System.Windows.Forms.Panel
    Public WithEvents pnlContents As System.Windows.Forms.Panel
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents btnParentRefresh As Quariza.PriviNixButtonTop
    Public WithEvents btnParentClose As Quariza.PriviNixButtonTop
    Public WithEvents btnParentPrint As Quariza.PriviNixButtonTop
    Public WithEvents btnParentExcel As Quariza.PriviNixButtonTop
    Public WithEvents btnParentInit As Quariza.PriviNixButtonTop
    Public WithEvents btnParentDelete As Quariza.PriviNixButtonTop
    Public WithEvents btnParentSave As Quariza.PriviNixButtonTop
    Public WithEvents btnSearch As Quariza.PriviNixButtonMini
End Class
