<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSmsRechargeList
    Inherits frm0ParentsMdiChildNew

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSmsRechargeList))
        Me.dtpDate = New Quariza.PriviNixDateTermPicker()
        Me.lvPayList = New Quariza.VistaList()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnSmsRechargeAdd = New Quariza.PriviNixButtonTop()
        Me.btnSmsReceipt = New Quariza.PriviNixButtonTop()
        Me.btnSmsPay = New Quariza.PriviNixButtonTop()
        Me.pnlSearch.SuspendLayout()
        Me.pnTopButton.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlContents.SuspendLayout()
        Me.pnlStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.dtpDate)
        Me.pnlSearch.TabIndex = 0
        Me.pnlSearch.Controls.SetChildIndex(Me.txtKeyword, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.dtpDate, 0)
        '
        'txtKeyword
        '
        Me.txtKeyword.TabIndex = 1
        Me.txtKeyword.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnSmsPay)
        Me.Panel1.Controls.Add(Me.btnSmsReceipt)
        Me.Panel1.Controls.Add(Me.btnSmsRechargeAdd)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentPrint, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentClose, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentRefresh, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentExcel, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnSmsRechargeAdd, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnSmsReceipt, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnSmsPay, 0)
        '
        'btnParentExcel
        '
        Me.btnParentExcel.Location = New System.Drawing.Point(392, 8)
        Me.btnParentExcel.TabIndex = 4
        '
        'btnParentClose
        '
        Me.btnParentClose.Location = New System.Drawing.Point(480, 8)
        Me.btnParentClose.TabIndex = 5
        '
        'btnParentPrint
        '
        Me.btnParentPrint.Enabled = False
        Me.btnParentPrint.Location = New System.Drawing.Point(672, 8)
        Me.btnParentPrint.TabIndex = 6
        Me.btnParentPrint.Visible = False
        '
        'pnlContents
        '
        Me.pnlContents.Controls.Add(Me.lvPayList)
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.TabIndex = 2
        Me.btnSearch.Visible = False
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'dtpDate
        '
        Me.dtpDate.BackColor = System.Drawing.Color.Transparent
        Me.dtpDate.fnSetCalendarEnentEnabled = False
        Me.dtpDate.fnSetCustomFormat = "yyyy년"
        Me.dtpDate.fnSetCustomFormatUseTF = False
        Me.dtpDate.fnSetEnterToTabTF = False
        Me.dtpDate.fnSetMaxTerm = 12
        Me.dtpDate.fnSetPreNextTerm = Quariza.PriviNixDateTermPicker.PreNextTermDiv.TermOneYear
        Me.dtpDate.fnSetViewDefaultTerm = False
        Me.dtpDate.fnSetViewTermEnabled = True
        Me.dtpDate.Location = New System.Drawing.Point(8, 10)
        Me.dtpDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(240, 21)
        Me.dtpDate.TabIndex = 0
        '
        'lvPayList
        '
        Me.lvPayList.AllowColumnReorder = True
        Me.lvPayList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader8, Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader12, Me.ColumnHeader7, Me.ColumnHeader11})
        Me.lvPayList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvPayList.fnAutoSizeColumn = False
        Me.lvPayList.fnAutoSort = True
        Me.lvPayList.fnAutoSortEndUpdate = True
        Me.lvPayList.fnCurrentIndex = -1
        Me.lvPayList.fnCurrentListItemKey = ""
        Me.lvPayList.fnSelectedIndex = -1
        Me.lvPayList.fnSetColumnSizeSaveTF = True
        Me.lvPayList.fnUseFilterTF = False
        Me.lvPayList.fnUseFinderTF = False
        Me.lvPayList.fnUseHideTF = False
        Me.lvPayList.FullRowSelect = True
        Me.lvPayList.GridLines = True
        Me.lvPayList.HideSelection = False
        Me.lvPayList.Location = New System.Drawing.Point(0, 0)
        Me.lvPayList.Name = "lvPayList"
        Me.lvPayList.Size = New System.Drawing.Size(968, 432)
        Me.lvPayList.TabIndex = 0
        Me.lvPayList.UseCompatibleStateImageBehavior = False
        Me.lvPayList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "구분"
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "결제상태"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader8.Width = 100
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "신청자"
        Me.ColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader1.Width = 80
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "신청 금액"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "결제 금액"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader9.Width = 100
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "충전 금액"
        Me.ColumnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader10.Width = 100
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "결제방법"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader12.Width = 100
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "신청일자"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader7.Width = 100
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "충전일자"
        Me.ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader11.Width = 100
        '
        'btnSmsRechargeAdd
        '
        Me.btnSmsRechargeAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnSmsRechargeAdd.fnSoftButton = True
        Me.btnSmsRechargeAdd.Image = CType(resources.GetObject("btnSmsRechargeAdd.Image"), System.Drawing.Image)
        Me.btnSmsRechargeAdd.Location = New System.Drawing.Point(96, 8)
        Me.btnSmsRechargeAdd.Name = "btnSmsRechargeAdd"
        Me.btnSmsRechargeAdd.SetImageXGap = 0
        Me.btnSmsRechargeAdd.SetImageYGap = 0
        Me.btnSmsRechargeAdd.SetXGap = 0
        Me.btnSmsRechargeAdd.SetYGap = 0
        Me.btnSmsRechargeAdd.Size = New System.Drawing.Size(96, 32)
        Me.btnSmsRechargeAdd.TabIndex = 1
        Me.btnSmsRechargeAdd.Text = "충전 신청"
        Me.btnSmsRechargeAdd.UseVisualStyleBackColor = False
        '
        'btnSmsReceipt
        '
        Me.btnSmsReceipt.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnSmsReceipt.fnSoftButton = True
        Me.btnSmsReceipt.Image = CType(resources.GetObject("btnSmsReceipt.Image"), System.Drawing.Image)
        Me.btnSmsReceipt.Location = New System.Drawing.Point(296, 8)
        Me.btnSmsReceipt.Name = "btnSmsReceipt"
        Me.btnSmsReceipt.SetImageXGap = 0
        Me.btnSmsReceipt.SetImageYGap = 0
        Me.btnSmsReceipt.SetXGap = 0
        Me.btnSmsReceipt.SetYGap = 0
        Me.btnSmsReceipt.Size = New System.Drawing.Size(88, 32)
        Me.btnSmsReceipt.TabIndex = 3
        Me.btnSmsReceipt.Text = "영수증"
        Me.btnSmsReceipt.UseVisualStyleBackColor = False
        '
        'btnSmsPay
        '
        Me.btnSmsPay.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnSmsPay.fnSoftButton = True
        Me.btnSmsPay.Image = CType(resources.GetObject("btnSmsPay.Image"), System.Drawing.Image)
        Me.btnSmsPay.Location = New System.Drawing.Point(200, 8)
        Me.btnSmsPay.Name = "btnSmsPay"
        Me.btnSmsPay.SetImageXGap = 0
        Me.btnSmsPay.SetImageYGap = 0
        Me.btnSmsPay.SetXGap = 0
        Me.btnSmsPay.SetYGap = 0
        Me.btnSmsPay.Size = New System.Drawing.Size(88, 32)
        Me.btnSmsPay.TabIndex = 2
        Me.btnSmsPay.Text = "결제하기"
        Me.btnSmsPay.UseVisualStyleBackColor = False
        '
        'frmSmsRechargeList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Name = "frmSmsRechargeList"
        Me.Text = "충전 내역"
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.pnTopButton.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlContents.ResumeLayout(False)
        Me.pnlStatus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtpDate As Quariza.PriviNixDateTermPicker
    Friend WithEvents btnSmsReceipt As Quariza.PriviNixButtonTop
    Friend WithEvents btnSmsRechargeAdd As Quariza.PriviNixButtonTop
    Friend WithEvents lvPayList As Quariza.VistaList
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnSmsPay As Quariza.PriviNixButtonTop
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
End Class
