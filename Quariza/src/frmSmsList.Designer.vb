<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSmsList
    Inherits Quariza.frm0ParentsMdiChildNew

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSmsList))
        Me.dtpSendDate = New Quariza.PriviNixDateTermPicker()
        Me.btnSmsDetail = New Quariza.PriviNixButtonTop()
        Me.btnSmsCancel = New Quariza.PriviNixButtonTop()
        Me.lvSms = New Quariza.VistaList()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pnlSearch.SuspendLayout()
        Me.pnTopButton.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlContents.SuspendLayout()
        Me.pnlStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.dtpSendDate)
        Me.pnlSearch.Size = New System.Drawing.Size(1136, 40)
        Me.pnlSearch.TabIndex = 0
        Me.pnlSearch.Controls.SetChildIndex(Me.dtpSendDate, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.txtKeyword, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnSearch, 0)
        '
        'txtKeyword
        '
        Me.txtKeyword.Location = New System.Drawing.Point(216, 10)
        Me.txtKeyword.TabIndex = 1
        '
        'pnTopButton
        '
        Me.pnTopButton.Size = New System.Drawing.Size(1136, 48)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnSmsCancel)
        Me.Panel1.Controls.Add(Me.btnSmsDetail)
        Me.Panel1.Size = New System.Drawing.Size(1136, 46)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentPrint, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentClose, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentRefresh, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentExcel, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnSmsDetail, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnSmsCancel, 0)
        '
        'btnParentExcel
        '
        Me.btnParentExcel.Location = New System.Drawing.Point(328, 8)
        '
        'btnParentClose
        '
        Me.btnParentClose.Location = New System.Drawing.Point(416, 8)
        Me.btnParentClose.TabIndex = 4
        '
        'btnParentPrint
        '
        Me.btnParentPrint.Enabled = False
        Me.btnParentPrint.Location = New System.Drawing.Point(576, 8)
        Me.btnParentPrint.TabIndex = 5
        Me.btnParentPrint.Visible = False
        '
        'pnlContents
        '
        Me.pnlContents.Controls.Add(Me.lvSms)
        Me.pnlContents.Size = New System.Drawing.Size(1120, 472)
        '
        'pnlStatus
        '
        Me.pnlStatus.Location = New System.Drawing.Point(0, 576)
        Me.pnlStatus.Size = New System.Drawing.Size(1136, 26)
        '
        'lblText5
        '
        Me.lblText5.Size = New System.Drawing.Size(398, 26)
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(344, 10)
        Me.btnSearch.TabIndex = 2
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'dtpSendDate
        '
        Me.dtpSendDate.BackColor = System.Drawing.Color.Transparent
        Me.dtpSendDate.fnSetCalendarEnentEnabled = False
        Me.dtpSendDate.fnSetCustomFormat = "yyyy-MM-dd"
        Me.dtpSendDate.fnSetCustomFormatUseTF = False
        Me.dtpSendDate.fnSetEnterToTabTF = False
        Me.dtpSendDate.fnSetMaxTerm = 12
        Me.dtpSendDate.fnSetPreNextTerm = Quariza.PriviNixDateTermPicker.PreNextTermDiv.TermOneDay
        Me.dtpSendDate.fnSetViewDefaultTerm = False
        Me.dtpSendDate.fnSetViewTermEnabled = False
        Me.dtpSendDate.Location = New System.Drawing.Point(8, 10)
        Me.dtpSendDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpSendDate.Name = "dtpSendDate"
        Me.dtpSendDate.Size = New System.Drawing.Size(240, 21)
        Me.dtpSendDate.TabIndex = 0
        '
        'btnSmsDetail
        '
        Me.btnSmsDetail.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnSmsDetail.fnSoftButton = True
        Me.btnSmsDetail.Image = CType(resources.GetObject("btnSmsDetail.Image"), System.Drawing.Image)
        Me.btnSmsDetail.Location = New System.Drawing.Point(96, 8)
        Me.btnSmsDetail.Name = "btnSmsDetail"
        Me.btnSmsDetail.SetImageXGap = 0
        Me.btnSmsDetail.SetImageYGap = 0
        Me.btnSmsDetail.SetXGap = 0
        Me.btnSmsDetail.SetYGap = 0
        Me.btnSmsDetail.Size = New System.Drawing.Size(96, 32)
        Me.btnSmsDetail.TabIndex = 1
        Me.btnSmsDetail.Text = "상세 보기"
        Me.btnSmsDetail.UseVisualStyleBackColor = False
        '
        'btnSmsCancel
        '
        Me.btnSmsCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnSmsCancel.fnSoftButton = True
        Me.btnSmsCancel.Image = CType(resources.GetObject("btnSmsCancel.Image"), System.Drawing.Image)
        Me.btnSmsCancel.Location = New System.Drawing.Point(200, 8)
        Me.btnSmsCancel.Name = "btnSmsCancel"
        Me.btnSmsCancel.SetImageXGap = 0
        Me.btnSmsCancel.SetImageYGap = 0
        Me.btnSmsCancel.SetXGap = 0
        Me.btnSmsCancel.SetYGap = 0
        Me.btnSmsCancel.Size = New System.Drawing.Size(120, 32)
        Me.btnSmsCancel.TabIndex = 2
        Me.btnSmsCancel.Text = "예약 전송 취소"
        Me.btnSmsCancel.UseVisualStyleBackColor = False
        '
        'lvSms
        '
        Me.lvSms.AllowColumnReorder = True
        Me.lvSms.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.lvSms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvSms.fnAutoSizeColumn = False
        Me.lvSms.fnAutoSort = True
        Me.lvSms.fnAutoSortEndUpdate = True
        Me.lvSms.fnCurrentIndex = -1
        Me.lvSms.fnCurrentListItemKey = ""
        Me.lvSms.fnSelectedIndex = -1
        Me.lvSms.fnSetColumnSizeSaveTF = True
        Me.lvSms.fnUseFilterTF = False
        Me.lvSms.fnUseFinderTF = False
        Me.lvSms.fnUseHideTF = False
        Me.lvSms.FullRowSelect = True
        Me.lvSms.GridLines = True
        Me.lvSms.HideSelection = False
        Me.lvSms.Location = New System.Drawing.Point(0, 0)
        Me.lvSms.Name = "lvSms"
        Me.lvSms.Size = New System.Drawing.Size(1120, 472)
        Me.lvSms.SmallImageList = Me.imgList2_18
        Me.lvSms.TabIndex = 0
        Me.lvSms.UseCompatibleStateImageBehavior = False
        Me.lvSms.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "시간"
        Me.ColumnHeader1.Width = 80
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "이름"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "전화번호"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "구분"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "전송 결과"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "메시지"
        Me.ColumnHeader6.Width = 550
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "발송 번호"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader7.Width = 100
        '
        'frmSmsList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1136, 602)
        Me.Name = "frmSmsList"
        Me.Text = "SMS 전송 현황"
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.pnTopButton.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlContents.ResumeLayout(False)
        Me.pnlStatus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtpSendDate As Quariza.PriviNixDateTermPicker
    Friend WithEvents btnSmsCancel As Quariza.PriviNixButtonTop
    Friend WithEvents btnSmsDetail As Quariza.PriviNixButtonTop
    Friend WithEvents lvSms As Quariza.VistaList
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
End Class
