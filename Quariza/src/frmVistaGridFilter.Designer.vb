<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVistaGridFilter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVistaGridFilter))
        Me.pnAll = New System.Windows.Forms.Panel()
        Me.ClDottedLine1 = New Quariza.clDottedLine()
        Me.btnSearch = New Quariza.PriviNixButtonMini()
        Me.txtKeyword = New Quariza.VistaBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lbl = New System.Windows.Forms.Label()
        Me.btnCancel = New Quariza.PriviNixButtonTop()
        Me.btnOK = New Quariza.PriviNixButtonTop()
        Me.lvList = New Quariza.VistaList()
        Me.ch1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.imgList2_18 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnOrderDownToUp = New Quariza.PriviNixButtonTop()
        Me.btnInit = New Quariza.PriviNixButtonTop()
        Me.btnOrderUpToDown = New Quariza.PriviNixButtonTop()
        Me.pnAll.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnAll
        '
        Me.pnAll.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnAll.Controls.Add(Me.ClDottedLine1)
        Me.pnAll.Controls.Add(Me.btnSearch)
        Me.pnAll.Controls.Add(Me.txtKeyword)
        Me.pnAll.Controls.Add(Me.Panel3)
        Me.pnAll.Controls.Add(Me.btnCancel)
        Me.pnAll.Controls.Add(Me.btnOK)
        Me.pnAll.Controls.Add(Me.lvList)
        Me.pnAll.Controls.Add(Me.btnOrderDownToUp)
        Me.pnAll.Controls.Add(Me.btnInit)
        Me.pnAll.Controls.Add(Me.btnOrderUpToDown)
        Me.pnAll.Location = New System.Drawing.Point(1, 1)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.Size = New System.Drawing.Size(368, 395)
        Me.pnAll.TabIndex = 0
        '
        'ClDottedLine1
        '
        Me.ClDottedLine1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClDottedLine1.BackColor = System.Drawing.Color.Transparent
        Me.ClDottedLine1.BackgroundImage = CType(resources.GetObject("ClDottedLine1.BackgroundImage"), System.Drawing.Image)
        Me.ClDottedLine1.Location = New System.Drawing.Point(0, 76)
        Me.ClDottedLine1.Name = "ClDottedLine1"
        Me.ClDottedLine1.Size = New System.Drawing.Size(368, 9)
        Me.ClDottedLine1.TabIndex = 2
        Me.ClDottedLine1.TabStop = False
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.ButtonEnabled = True
        Me.btnSearch.ButtonType = 0
        Me.btnSearch.ButtonType2 = Quariza.PriviNixButtonMini.ButonTypeText.TypeSearch
        Me.btnSearch.Location = New System.Drawing.Point(320, 48)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(40, 21)
        Me.btnSearch.TabIndex = 1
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
        Me.txtKeyword.Location = New System.Drawing.Point(8, 48)
        Me.txtKeyword.MaxLength = 100
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(313, 21)
        Me.txtKeyword.TabIndex = 0
        Me.txtKeyword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.Controls.Add(Me.lbl)
        Me.Panel3.Location = New System.Drawing.Point(0, 384)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(368, 11)
        Me.Panel3.TabIndex = 6
        '
        'lbl
        '
        Me.lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl.BackColor = System.Drawing.Color.Transparent
        Me.lbl.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.lbl.Image = CType(resources.GetObject("lbl.Image"), System.Drawing.Image)
        Me.lbl.Location = New System.Drawing.Point(356, 0)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(12, 11)
        Me.lbl.TabIndex = 0
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.fnSoftButton = True
        Me.btnCancel.Image = My.Resources.Resources.cross
        Me.btnCancel.Location = New System.Drawing.Point(272, 352)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.SetImageXGap = 0
        Me.btnCancel.SetImageYGap = 0
        Me.btnCancel.SetXGap = 0
        Me.btnCancel.SetYGap = 0
        Me.btnCancel.Size = New System.Drawing.Size(88, 24)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "취소"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.fnSoftButton = True
        Me.btnOK.Image = My.Resources.Resources.accept
        Me.btnOK.Location = New System.Drawing.Point(176, 352)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.SetImageXGap = 0
        Me.btnOK.SetImageYGap = 0
        Me.btnOK.SetXGap = 0
        Me.btnOK.SetYGap = 0
        Me.btnOK.Size = New System.Drawing.Size(88, 24)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "확인"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lvList
        '
        Me.lvList.AllowColumnReorder = True
        Me.lvList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvList.CheckBoxes = True
        Me.lvList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ch1, Me.ColumnHeader1})
        Me.lvList.fnAutoSizeColumn = False
        Me.lvList.fnAutoSort = True
        Me.lvList.fnAutoSortEndUpdate = True
        Me.lvList.fnCurrentIndex = -1
        Me.lvList.fnCurrentListItemKey = ""
        Me.lvList.fnSelectedIndex = -1
        Me.lvList.fnSetColumnSizeSaveTF = True
        Me.lvList.fnUseFilterTF = False
        Me.lvList.fnUseFinderTF = False
        Me.lvList.fnUseHideTF = False
        Me.lvList.FullRowSelect = True
        Me.lvList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvList.HideSelection = False
        Me.lvList.Location = New System.Drawing.Point(8, 96)
        Me.lvList.Name = "lvList"
        Me.lvList.Size = New System.Drawing.Size(352, 248)
        Me.lvList.SmallImageList = Me.imgList2_18
        Me.lvList.TabIndex = 3
        Me.lvList.UseCompatibleStateImageBehavior = False
        Me.lvList.View = System.Windows.Forms.View.Details
        '
        'ch1
        '
        Me.ch1.Text = "가"
        Me.ch1.Width = 200
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader1.Width = 50
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'btnOrderDownToUp
        '
        Me.btnOrderDownToUp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOrderDownToUp.fnSoftButton = False
        Me.btnOrderDownToUp.Image = CType(resources.GetObject("btnOrderDownToUp.Image"), System.Drawing.Image)
        Me.btnOrderDownToUp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOrderDownToUp.Location = New System.Drawing.Point(112, 8)
        Me.btnOrderDownToUp.Name = "btnOrderDownToUp"
        Me.btnOrderDownToUp.SetImageXGap = 0
        Me.btnOrderDownToUp.SetImageYGap = 0
        Me.btnOrderDownToUp.SetXGap = 0
        Me.btnOrderDownToUp.SetYGap = 0
        Me.btnOrderDownToUp.Size = New System.Drawing.Size(120, 32)
        Me.btnOrderDownToUp.TabIndex = 8
        Me.btnOrderDownToUp.Text = "오름차순 정렬"
        Me.btnOrderDownToUp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOrderDownToUp.UseVisualStyleBackColor = True
        '
        'btnInit
        '
        Me.btnInit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInit.Enabled = False
        Me.btnInit.fnSoftButton = False
        Me.btnInit.Image = My.Resources.Resources.arrow_refresh
        Me.btnInit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInit.Location = New System.Drawing.Point(8, 8)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.SetImageXGap = 0
        Me.btnInit.SetImageYGap = 0
        Me.btnInit.SetXGap = 0
        Me.btnInit.SetYGap = 0
        Me.btnInit.Size = New System.Drawing.Size(96, 32)
        Me.btnInit.TabIndex = 7
        Me.btnInit.Text = "필터 해제"
        Me.btnInit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInit.UseVisualStyleBackColor = True
        '
        'btnOrderUpToDown
        '
        Me.btnOrderUpToDown.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOrderUpToDown.fnSoftButton = False
        Me.btnOrderUpToDown.Image = CType(resources.GetObject("btnOrderUpToDown.Image"), System.Drawing.Image)
        Me.btnOrderUpToDown.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOrderUpToDown.Location = New System.Drawing.Point(240, 8)
        Me.btnOrderUpToDown.Name = "btnOrderUpToDown"
        Me.btnOrderUpToDown.SetImageXGap = 0
        Me.btnOrderUpToDown.SetImageYGap = 0
        Me.btnOrderUpToDown.SetXGap = 0
        Me.btnOrderUpToDown.SetYGap = 0
        Me.btnOrderUpToDown.Size = New System.Drawing.Size(120, 32)
        Me.btnOrderUpToDown.TabIndex = 9
        Me.btnOrderUpToDown.Text = "내림차순 정렬"
        Me.btnOrderUpToDown.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOrderUpToDown.UseVisualStyleBackColor = True
        '
        'frmVistaGridFilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(370, 397)
        Me.Controls.Add(Me.pnAll)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmVistaGridFilter"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmVistaGridFilter"
        Me.pnAll.ResumeLayout(False)
        Me.pnAll.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnAll As System.Windows.Forms.Panel
    Friend WithEvents txtKeyword As Quariza.VistaBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents btnCancel As Quariza.PriviNixButtonTop
    Friend WithEvents btnOK As Quariza.PriviNixButtonTop
    Friend WithEvents lvList As Quariza.VistaList
    Friend WithEvents ch1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Public WithEvents imgList2_18 As System.Windows.Forms.ImageList
    Friend WithEvents btnOrderDownToUp As Quariza.PriviNixButtonTop
    Friend WithEvents btnInit As Quariza.PriviNixButtonTop
    Friend WithEvents btnOrderUpToDown As Quariza.PriviNixButtonTop
    Friend WithEvents btnSearch As Quariza.PriviNixButtonMini
    Friend WithEvents ClDottedLine1 As clDottedLine
End Class
