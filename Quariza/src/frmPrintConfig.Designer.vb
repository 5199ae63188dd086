<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintConfig
    Inherits System.Windows.Forms.Form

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblPrinter = New System.Windows.Forms.Label()
        Me.cboPrinter = New System.Windows.Forms.ComboBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblTitleFront = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.lblTitleBack = New System.Windows.Forms.Label()
        Me.lblTitleUnder = New System.Windows.Forms.Label()
        Me.txtTitleUnder = New System.Windows.Forms.TextBox()
        Me.lblTitleLeft = New System.Windows.Forms.Label()
        Me.txtTitleLeft = New System.Windows.Forms.TextBox()
        Me.txtTitleCenter = New System.Windows.Forms.TextBox()
        Me.txtTitleRight = New System.Windows.Forms.TextBox()
        Me.lblWay = New System.Windows.Forms.Label()
        Me.pnlWay = New System.Windows.Forms.Panel()
        Me.rdoWayHeight = New System.Windows.Forms.RadioButton()
        Me.rdoWayWidth = New System.Windows.Forms.RadioButton()
        Me.lblFontSize = New System.Windows.Forms.Label()
        Me.cboFontSize = New System.Windows.Forms.ComboBox()
        Me.lblItemHeight = New System.Windows.Forms.Label()
        Me.cboItemHeight = New System.Windows.Forms.ComboBox()
        Me.lblRows = New System.Windows.Forms.Label()
        Me.pnlRows = New System.Windows.Forms.Panel()
        Me.rdoAll = New System.Windows.Forms.RadioButton()
        Me.rdoChecked = New System.Windows.Forms.RadioButton()
        Me.lblPage = New System.Windows.Forms.Label()
        Me.pnlPage = New System.Windows.Forms.Panel()
        Me.rdoPageAll = New System.Windows.Forms.RadioButton()
        Me.rdoPageSome = New System.Windows.Forms.RadioButton()
        Me.nudPageFrom = New System.Windows.Forms.NumericUpDown()
        Me.nudPageTo = New System.Windows.Forms.NumericUpDown()
        Me.lblColumns = New System.Windows.Forms.Label()
        Me.clbColumns = New System.Windows.Forms.CheckedListBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.nudPageFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPageTo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPrinter
        '
        Me.lblPrinter.Location = New System.Drawing.Point(12, 15)
        Me.lblPrinter.Name = "lblPrinter"
        Me.lblPrinter.Size = New System.Drawing.Size(80, 20)
        Me.lblPrinter.TabIndex = 0
        Me.lblPrinter.Text = "프린터"
        '
        'cboPrinter
        '
        Me.cboPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrinter.Location = New System.Drawing.Point(96, 12)
        Me.cboPrinter.Name = "cboPrinter"
        Me.cboPrinter.Size = New System.Drawing.Size(316, 20)
        Me.cboPrinter.TabIndex = 1
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(12, 45)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(80, 20)
        Me.lblTitle.TabIndex = 2
        Me.lblTitle.Text = "제목"
        '
        'lblTitleFront
        '
        Me.lblTitleFront.Location = New System.Drawing.Point(96, 45)
        Me.lblTitleFront.Name = "lblTitleFront"
        Me.lblTitleFront.Size = New System.Drawing.Size(60, 20)
        Me.lblTitleFront.TabIndex = 3
        Me.lblTitleFront.Text = ""
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(160, 42)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(188, 21)
        Me.txtTitle.TabIndex = 4
        '
        'lblTitleBack
        '
        Me.lblTitleBack.Location = New System.Drawing.Point(352, 45)
        Me.lblTitleBack.Name = "lblTitleBack"
        Me.lblTitleBack.Size = New System.Drawing.Size(60, 20)
        Me.lblTitleBack.TabIndex = 5
        Me.lblTitleBack.Text = ""
        '
        'lblTitleUnder
        '
        Me.lblTitleUnder.Location = New System.Drawing.Point(12, 72)
        Me.lblTitleUnder.Name = "lblTitleUnder"
        Me.lblTitleUnder.Size = New System.Drawing.Size(80, 20)
        Me.lblTitleUnder.TabIndex = 6
        Me.lblTitleUnder.Text = "부제목"
        '
        'txtTitleUnder
        '
        Me.txtTitleUnder.Location = New System.Drawing.Point(96, 69)
        Me.txtTitleUnder.Name = "txtTitleUnder"
        Me.txtTitleUnder.Size = New System.Drawing.Size(316, 21)
        Me.txtTitleUnder.TabIndex = 7
        '
        'lblTitleLeft
        '
        Me.lblTitleLeft.Location = New System.Drawing.Point(12, 99)
        Me.lblTitleLeft.Name = "lblTitleLeft"
        Me.lblTitleLeft.Size = New System.Drawing.Size(80, 20)
        Me.lblTitleLeft.TabIndex = 8
        Me.lblTitleLeft.Text = "머리글"
        '
        'txtTitleLeft
        '
        Me.txtTitleLeft.Location = New System.Drawing.Point(96, 96)
        Me.txtTitleLeft.Name = "txtTitleLeft"
        Me.txtTitleLeft.Size = New System.Drawing.Size(102, 21)
        Me.txtTitleLeft.TabIndex = 9
        '
        'txtTitleCenter
        '
        Me.txtTitleCenter.Location = New System.Drawing.Point(203, 96)
        Me.txtTitleCenter.Name = "txtTitleCenter"
        Me.txtTitleCenter.Size = New System.Drawing.Size(102, 21)
        Me.txtTitleCenter.TabIndex = 10
        '
        'txtTitleRight
        '
        Me.txtTitleRight.Location = New System.Drawing.Point(310, 96)
        Me.txtTitleRight.Name = "txtTitleRight"
        Me.txtTitleRight.Size = New System.Drawing.Size(102, 21)
        Me.txtTitleRight.TabIndex = 11
        '
        'lblWay
        '
        Me.lblWay.Location = New System.Drawing.Point(12, 129)
        Me.lblWay.Name = "lblWay"
        Me.lblWay.Size = New System.Drawing.Size(80, 20)
        Me.lblWay.TabIndex = 12
        Me.lblWay.Text = "용지방향"
        '
        'pnlWay
        '
        Me.pnlWay.Location = New System.Drawing.Point(96, 124)
        Me.pnlWay.Name = "pnlWay"
        Me.pnlWay.Size = New System.Drawing.Size(316, 26)
        Me.pnlWay.TabIndex = 13
        '
        'rdoWayHeight
        '
        Me.rdoWayHeight.Location = New System.Drawing.Point(0, 3)
        Me.rdoWayHeight.Name = "rdoWayHeight"
        Me.rdoWayHeight.Size = New System.Drawing.Size(100, 20)
        Me.rdoWayHeight.TabIndex = 14
        Me.rdoWayHeight.Text = "세로"
        Me.pnlWay.Controls.Add(Me.rdoWayHeight)
        '
        'rdoWayWidth
        '
        Me.rdoWayWidth.Location = New System.Drawing.Point(110, 3)
        Me.rdoWayWidth.Name = "rdoWayWidth"
        Me.rdoWayWidth.Size = New System.Drawing.Size(100, 20)
        Me.rdoWayWidth.TabIndex = 15
        Me.rdoWayWidth.Text = "가로"
        Me.pnlWay.Controls.Add(Me.rdoWayWidth)
        '
        'lblFontSize
        '
        Me.lblFontSize.Location = New System.Drawing.Point(12, 159)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.Size = New System.Drawing.Size(80, 20)
        Me.lblFontSize.TabIndex = 16
        Me.lblFontSize.Text = "글자크기"
        '
        'cboFontSize
        '
        Me.cboFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFontSize.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "11", "12"})
        Me.cboFontSize.Location = New System.Drawing.Point(96, 156)
        Me.cboFontSize.Name = "cboFontSize"
        Me.cboFontSize.Size = New System.Drawing.Size(100, 20)
        Me.cboFontSize.TabIndex = 17
        '
        'lblItemHeight
        '
        Me.lblItemHeight.Location = New System.Drawing.Point(210, 159)
        Me.lblItemHeight.Name = "lblItemHeight"
        Me.lblItemHeight.Size = New System.Drawing.Size(80, 20)
        Me.lblItemHeight.TabIndex = 18
        Me.lblItemHeight.Text = "줄 높이"
        '
        'cboItemHeight
        '
        Me.cboItemHeight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboItemHeight.Location = New System.Drawing.Point(296, 156)
        Me.cboItemHeight.Name = "cboItemHeight"
        Me.cboItemHeight.Size = New System.Drawing.Size(116, 20)
        Me.cboItemHeight.TabIndex = 19
        '
        'lblRows
        '
        Me.lblRows.Location = New System.Drawing.Point(12, 189)
        Me.lblRows.Name = "lblRows"
        Me.lblRows.Size = New System.Drawing.Size(80, 20)
        Me.lblRows.TabIndex = 20
        Me.lblRows.Text = "인쇄대상"
        '
        'pnlRows
        '
        Me.pnlRows.Location = New System.Drawing.Point(96, 184)
        Me.pnlRows.Name = "pnlRows"
        Me.pnlRows.Size = New System.Drawing.Size(316, 26)
        Me.pnlRows.TabIndex = 21
        '
        'rdoAll
        '
        Me.rdoAll.Location = New System.Drawing.Point(0, 3)
        Me.rdoAll.Name = "rdoAll"
        Me.rdoAll.Size = New System.Drawing.Size(100, 20)
        Me.rdoAll.TabIndex = 22
        Me.rdoAll.Text = "전체"
        Me.pnlRows.Controls.Add(Me.rdoAll)
        '
        'rdoChecked
        '
        Me.rdoChecked.Location = New System.Drawing.Point(110, 3)
        Me.rdoChecked.Name = "rdoChecked"
        Me.rdoChecked.Size = New System.Drawing.Size(150, 20)
        Me.rdoChecked.TabIndex = 23
        Me.rdoChecked.Text = "선택(체크)한 행"
        Me.pnlRows.Controls.Add(Me.rdoChecked)
        '
        'lblPage
        '
        Me.lblPage.Location = New System.Drawing.Point(12, 219)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(80, 20)
        Me.lblPage.TabIndex = 24
        Me.lblPage.Text = "페이지"
        '
        'pnlPage
        '
        Me.pnlPage.Location = New System.Drawing.Point(96, 214)
        Me.pnlPage.Name = "pnlPage"
        Me.pnlPage.Size = New System.Drawing.Size(316, 26)
        Me.pnlPage.TabIndex = 25
        '
        'rdoPageAll
        '
        Me.rdoPageAll.Location = New System.Drawing.Point(0, 3)
        Me.rdoPageAll.Name = "rdoPageAll"
        Me.rdoPageAll.Size = New System.Drawing.Size(70, 20)
        Me.rdoPageAll.TabIndex = 26
        Me.rdoPageAll.Text = "전체"
        Me.pnlPage.Controls.Add(Me.rdoPageAll)
        '
        'rdoPageSome
        '
        Me.rdoPageSome.Location = New System.Drawing.Point(75, 3)
        Me.rdoPageSome.Name = "rdoPageSome"
        Me.rdoPageSome.Size = New System.Drawing.Size(60, 20)
        Me.rdoPageSome.TabIndex = 27
        Me.rdoPageSome.Text = "범위"
        Me.pnlPage.Controls.Add(Me.rdoPageSome)
        '
        'nudPageFrom
        '
        Me.nudPageFrom.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPageFrom.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudPageFrom.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPageFrom.Enabled = False
        Me.nudPageFrom.Location = New System.Drawing.Point(140, 2)
        Me.nudPageFrom.Name = "nudPageFrom"
        Me.nudPageFrom.Size = New System.Drawing.Size(70, 21)
        Me.nudPageFrom.TabIndex = 28
        Me.pnlPage.Controls.Add(Me.nudPageFrom)
        '
        'nudPageTo
        '
        Me.nudPageTo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPageTo.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudPageTo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPageTo.Enabled = False
        Me.nudPageTo.Location = New System.Drawing.Point(220, 2)
        Me.nudPageTo.Name = "nudPageTo"
        Me.nudPageTo.Size = New System.Drawing.Size(70, 21)
        Me.nudPageTo.TabIndex = 29
        Me.pnlPage.Controls.Add(Me.nudPageTo)
        '
        'lblColumns
        '
        Me.lblColumns.Location = New System.Drawing.Point(12, 249)
        Me.lblColumns.Name = "lblColumns"
        Me.lblColumns.Size = New System.Drawing.Size(80, 20)
        Me.lblColumns.TabIndex = 30
        Me.lblColumns.Text = "인쇄항목"
        '
        'clbColumns
        '
        Me.clbColumns.CheckOnClick = True
        Me.clbColumns.Location = New System.Drawing.Point(96, 246)
        Me.clbColumns.Name = "clbColumns"
        Me.clbColumns.Size = New System.Drawing.Size(316, 124)
        Me.clbColumns.TabIndex = 31
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(238, 382)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(84, 26)
        Me.btnOk.TabIndex = 32
        Me.btnOk.Text = "인쇄"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(328, 382)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(84, 26)
        Me.btnCancel.TabIndex = 33
        Me.btnCancel.Text = "취소"
        '
        'frmPrintConfig
        '
        Me.AcceptButton = Me.btnOk
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(424, 420)
        Me.Controls.Add(Me.lblPrinter)
        Me.Controls.Add(Me.cboPrinter)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblTitleFront)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.lblTitleBack)
        Me.Controls.Add(Me.lblTitleUnder)
        Me.Controls.Add(Me.txtTitleUnder)
        Me.Controls.Add(Me.lblTitleLeft)
        Me.Controls.Add(Me.txtTitleLeft)
        Me.Controls.Add(Me.txtTitleCenter)
        Me.Controls.Add(Me.txtTitleRight)
        Me.Controls.Add(Me.lblWay)
        Me.Controls.Add(Me.pnlWay)
        Me.Controls.Add(Me.lblFontSize)
        Me.Controls.Add(Me.cboFontSize)
        Me.Controls.Add(Me.lblItemHeight)
        Me.Controls.Add(Me.cboItemHeight)
        Me.Controls.Add(Me.lblRows)
        Me.Controls.Add(Me.pnlRows)
        Me.Controls.Add(Me.lblPage)
        Me.Controls.Add(Me.pnlPage)
        Me.Controls.Add(Me.lblColumns)
        Me.Controls.Add(Me.clbColumns)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "인쇄 설정"
        CType(Me.nudPageFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPageTo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPrinter As System.Windows.Forms.Label
    Friend WithEvents cboPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblTitleFront As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblTitleBack As System.Windows.Forms.Label
    Friend WithEvents lblTitleUnder As System.Windows.Forms.Label
    Friend WithEvents txtTitleUnder As System.Windows.Forms.TextBox
    Friend WithEvents lblTitleLeft As System.Windows.Forms.Label
    Friend WithEvents txtTitleLeft As System.Windows.Forms.TextBox
    Friend WithEvents txtTitleCenter As System.Windows.Forms.TextBox
    Friend WithEvents txtTitleRight As System.Windows.Forms.TextBox
    Friend WithEvents lblWay As System.Windows.Forms.Label
    Friend WithEvents pnlWay As System.Windows.Forms.Panel
    Friend WithEvents rdoWayHeight As System.Windows.Forms.RadioButton
    Friend WithEvents rdoWayWidth As System.Windows.Forms.RadioButton
    Friend WithEvents lblFontSize As System.Windows.Forms.Label
    Friend WithEvents cboFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblItemHeight As System.Windows.Forms.Label
    Friend WithEvents cboItemHeight As System.Windows.Forms.ComboBox
    Friend WithEvents lblRows As System.Windows.Forms.Label
    Friend WithEvents pnlRows As System.Windows.Forms.Panel
    Friend WithEvents rdoAll As System.Windows.Forms.RadioButton
    Friend WithEvents rdoChecked As System.Windows.Forms.RadioButton
    Friend WithEvents lblPage As System.Windows.Forms.Label
    Friend WithEvents pnlPage As System.Windows.Forms.Panel
    Friend WithEvents rdoPageAll As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPageSome As System.Windows.Forms.RadioButton
    Friend WithEvents nudPageFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPageTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblColumns As System.Windows.Forms.Label
    Friend WithEvents clbColumns As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
