<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommunityList
    Inherits ObmeVex.frm1MdiChildParentNew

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommunityList))
        Me.lvBoard = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.imgConfigType = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lvArticle = New Quariza.VistaList
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lvUser = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.dtpDate = New Quariza.PriviNixDateTermPicker
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.pnlStatus.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.pnTopButton.SuspendLayout()
        Me.pnlContents.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnlSearch
        '
        Me.pnlSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.pnlSearch.Controls.Add(Me.dtpDate)
        Me.pnlSearch.Controls.SetChildIndex(Me.dtpDate, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.txtKeyword, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnSearch, 0)
        '
        'txtKeyword
        '
        Me.txtKeyword.Location = New System.Drawing.Point(256, 10)
        '
        'pnlContents
        '
        Me.pnlContents.Controls.Add(Me.Panel2)
        Me.pnlContents.Controls.Add(Me.lvUser)
        Me.pnlContents.Controls.Add(Me.lvBoard)
        '
        'btnParentClose
        '
        Me.btnParentClose.Location = New System.Drawing.Point(368, 8)
        '
        'btnParentPrint
        '
        Me.btnParentPrint.Image = CType(resources.GetObject("btnParentPrint.Image"), System.Drawing.Image)
        Me.btnParentPrint.Location = New System.Drawing.Point(272, 7)
        Me.btnParentPrint.Size = New System.Drawing.Size(88, 32)
        Me.btnParentPrint.Text = "쪽지함"
        '
        'btnParentExcel
        '
        Me.btnParentExcel.Enabled = False
        Me.btnParentExcel.Location = New System.Drawing.Point(872, 8)
        Me.btnParentExcel.Visible = False
        '
        'btnParentInit
        '
        Me.btnParentInit.Text = "자세히"
        '
        'btnParentDelete
        '
        Me.btnParentDelete.Enabled = False
        Me.btnParentDelete.Location = New System.Drawing.Point(784, 8)
        Me.btnParentDelete.Visible = False
        '
        'btnParentSave
        '
        Me.btnParentSave.Text = "새 글"
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(384, 10)
        '
        'lvBoard
        '
        Me.lvBoard.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvBoard.Dock = System.Windows.Forms.DockStyle.Left
        Me.lvBoard.FullRowSelect = True
        Me.lvBoard.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvBoard.HideSelection = False
        Me.lvBoard.Location = New System.Drawing.Point(0, 0)
        Me.lvBoard.MultiSelect = False
        Me.lvBoard.Name = "lvBoard"
        Me.lvBoard.Size = New System.Drawing.Size(192, 536)
        Me.lvBoard.SmallImageList = Me.imgConfigType
        Me.lvBoard.TabIndex = 1
        Me.lvBoard.UseCompatibleStateImageBehavior = False
        Me.lvBoard.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "설정"
        Me.ColumnHeader1.Width = 144
        '
        'imgConfigType
        '
        Me.imgConfigType.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imgConfigType.ImageSize = New System.Drawing.Size(1, 32)
        Me.imgConfigType.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lvArticle)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(192, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(856, 536)
        Me.Panel2.TabIndex = 2
        '
        'lvArticle
        '
        Me.lvArticle.AllowColumnReorder = True
        Me.lvArticle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvArticle.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader9, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lvArticle.fnAutoSizeColumn = False
        Me.lvArticle.fnAutoSort = True
        Me.lvArticle.fnAutoSortEndUpdate = True
        Me.lvArticle.fnCurrentIndex = -1
        Me.lvArticle.fnCurrentListItemKey = ""
        Me.lvArticle.fnSelectedIndex = -1
        Me.lvArticle.fnSetColumnSizeSaveTF = True
        Me.lvArticle.fnUseFilterTF = False
        Me.lvArticle.fnUseFinderTF = False
        Me.lvArticle.fnUseHideTF = False
        Me.lvArticle.FullRowSelect = True
        Me.lvArticle.GridLines = True
        Me.lvArticle.HideSelection = False
        Me.lvArticle.Location = New System.Drawing.Point(8, 0)
        Me.lvArticle.Name = "lvArticle"
        Me.lvArticle.Size = New System.Drawing.Size(840, 536)
        Me.lvArticle.TabIndex = 1
        Me.lvArticle.UseCompatibleStateImageBehavior = False
        Me.lvArticle.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "No"
        Me.ColumnHeader3.Width = 50
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "제목"
        Me.ColumnHeader4.Width = 300
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "댓글"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader9.Width = 50
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "작성자"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "학교/회사"
        Me.ColumnHeader6.Width = 150
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "조회"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 50
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "작성일자"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader8.Width = 100
        '
        'lvUser
        '
        Me.lvUser.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.lvUser.Dock = System.Windows.Forms.DockStyle.Right
        Me.lvUser.FullRowSelect = True
        Me.lvUser.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvUser.HideSelection = False
        Me.lvUser.Location = New System.Drawing.Point(1048, 0)
        Me.lvUser.MultiSelect = False
        Me.lvUser.Name = "lvUser"
        Me.lvUser.Size = New System.Drawing.Size(192, 536)
        Me.lvUser.TabIndex = 3
        Me.lvUser.UseCompatibleStateImageBehavior = False
        Me.lvUser.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "설정"
        Me.ColumnHeader2.Width = 144
        '
        'dtpDate
        '
        Me.dtpDate.BackColor = System.Drawing.Color.Transparent
        Me.dtpDate.fnSetCalendarEnentEnabled = True
        Me.dtpDate.fnSetCustomFormat = "yyyy년 MM월"
        Me.dtpDate.fnSetCustomFormatUseTF = False
        Me.dtpDate.fnSetEnterToTabTF = False
        Me.dtpDate.fnSetMaxTerm = 36
        Me.dtpDate.fnSetPreNextTerm = Quariza.PriviNixDateTermPicker.PreNextTermDiv.Month
        Me.dtpDate.fnSetViewDefaultTerm = True
        Me.dtpDate.fnSetViewTermEnabled = True
        Me.dtpDate.Location = New System.Drawing.Point(8, 10)
        Me.dtpDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(240, 21)
        Me.dtpDate.TabIndex = 5
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "F"
        '
        'frmCommunityList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1256, 666)
        Me.Name = "frmCommunityList"
        Me.Text = "커뮤니티"
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.pnTopButton.ResumeLayout(False)
        Me.pnlContents.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvBoard As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lvUser As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvArticle As Quariza.VistaList
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents dtpDate As Quariza.PriviNixDateTermPicker
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents imgConfigType As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
End Class
