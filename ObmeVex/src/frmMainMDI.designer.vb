<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainMDI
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainMDI))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblStatus1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblUser = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatusSms = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.lblStatusEtcMemo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblCompanyZalsanix = New System.Windows.Forms.ToolStripStatusLabel()
        Me.mnuMainOpenWindows = New System.Windows.Forms.MenuStrip()
        Me.txtMessage = New Quariza.VistaBox()
        Me.bgwMemo = New System.ComponentModel.BackgroundWorker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mnuMainMenu = New System.Windows.Forms.MenuStrip()
        Me.mnuReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUserAttend = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReportsLine1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAttend = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPayment = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPayReg = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReportsLine2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRealStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReportsList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBudget = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuReg = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOutputCart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEstimateReg = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDoList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCommunityList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSys = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMemberInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSysConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGoodsSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNoteMsgList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRemote = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProgramInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChangeID = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProgramExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip.SuspendLayout()
        Me.mnuMainMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'lblStatus1
        '
        Me.lblStatus1.AutoSize = False
        Me.lblStatus1.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblStatus1.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.lblStatus1.Name = "lblStatus1"
        Me.lblStatus1.Size = New System.Drawing.Size(100, 19)
        '
        'lblUser
        '
        Me.lblUser.AutoSize = False
        Me.lblUser.BackColor = System.Drawing.SystemColors.Control
        Me.lblUser.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblUser.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(200, 19)
        '
        'lblTime
        '
        Me.lblTime.AutoSize = False
        Me.lblTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblTime.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblTime.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(200, 19)
        '
        'lblStatusSms
        '
        Me.lblStatusSms.AutoSize = False
        Me.lblStatusSms.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatusSms.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblStatusSms.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.lblStatusSms.Name = "lblStatusSms"
        Me.lblStatusSms.Size = New System.Drawing.Size(200, 19)
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus1, Me.lblUser, Me.lblTime, Me.lblStatusSms, Me.lblStatusEtcMemo, Me.lblCompanyZalsanix})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 538)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip.Size = New System.Drawing.Size(1423, 24)
        Me.StatusStrip.TabIndex = 52
        Me.StatusStrip.Text = "StatusStrip"
        '
        'lblStatusEtcMemo
        '
        Me.lblStatusEtcMemo.AutoSize = False
        Me.lblStatusEtcMemo.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblStatusEtcMemo.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.lblStatusEtcMemo.Name = "lblStatusEtcMemo"
        Me.lblStatusEtcMemo.Size = New System.Drawing.Size(566, 19)
        Me.lblStatusEtcMemo.Spring = True
        '
        'lblCompanyZalsanix
        '
        Me.lblCompanyZalsanix.AutoSize = False
        Me.lblCompanyZalsanix.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompanyZalsanix.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.lblCompanyZalsanix.ForeColor = System.Drawing.Color.DimGray
        Me.lblCompanyZalsanix.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCompanyZalsanix.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.lblCompanyZalsanix.Name = "lblCompanyZalsanix"
        Me.lblCompanyZalsanix.Size = New System.Drawing.Size(140, 19)
        Me.lblCompanyZalsanix.Text = "ZALSANIX"
        Me.lblCompanyZalsanix.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCompanyZalsanix.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'mnuMainOpenWindows
        '
        Me.mnuMainOpenWindows.BackColor = System.Drawing.Color.Gray
        Me.mnuMainOpenWindows.Location = New System.Drawing.Point(0, 72)
        Me.mnuMainOpenWindows.Name = "mnuMainOpenWindows"
        Me.mnuMainOpenWindows.Padding = New System.Windows.Forms.Padding(7, 2, 0, 0)
        Me.mnuMainOpenWindows.Size = New System.Drawing.Size(1423, 24)
        Me.mnuMainOpenWindows.TabIndex = 51
        Me.mnuMainOpenWindows.Text = "MenuStrip1"
        Me.mnuMainOpenWindows.Visible = False
        '
        'txtMessage
        '
        Me.txtMessage.AcceptsReturn = True
        Me.txtMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMessage.fnAutoTrimTF = True
        Me.txtMessage.fnInputAutoComma = False
        Me.txtMessage.fnInputDecimalPoint = False
        Me.txtMessage.fnInputMinus = False
        Me.txtMessage.fnInputNumber = False
        Me.txtMessage.fnInputPlus = False
        Me.txtMessage.fnInputRequire = False
        Me.txtMessage.fnSetBackColorChange = True
        Me.txtMessage.fnSetEnterToTabTF = False
        Me.txtMessage.fnTextDefault = ""
        Me.txtMessage.Location = New System.Drawing.Point(1223, 80)
        Me.txtMessage.MaxLength = 1000
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(192, 448)
        Me.txtMessage.TabIndex = 58
        Me.txtMessage.Visible = False
        '
        'bgwMemo
        '
        '
        'Label1
        '
        Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 72)
        Me.Label1.TabIndex = 69
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mnuMainMenu
        '
        Me.mnuMainMenu.AutoSize = False
        Me.mnuMainMenu.BackgroundImage = CType(resources.GetObject("mnuMainMenu.BackgroundImage"), System.Drawing.Image)
        Me.mnuMainMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.mnuMainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReports, Me.mnuMenuReg, Me.mnuOutputCart, Me.mnuEstimateReg, Me.mnuDoList, Me.mnuCommunityList, Me.mnuSys})
        Me.mnuMainMenu.Location = New System.Drawing.Point(0, 0)
        Me.mnuMainMenu.Name = "mnuMainMenu"
        Me.mnuMainMenu.Padding = New System.Windows.Forms.Padding(240, 0, 0, 0)
        Me.mnuMainMenu.Size = New System.Drawing.Size(1423, 72)
        Me.mnuMainMenu.TabIndex = 62
        Me.mnuMainMenu.Text = "MenuStrip2"
        '
        'mnuReports
        '
        Me.mnuReports.AutoSize = False
        Me.mnuReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUserAttend, Me.mnuReportsLine1, Me.mnuAttend, Me.mnuPayment, Me.mnuPayReg, Me.mnuReportsLine2, Me.mnuRealStock, Me.mnuReportsList, Me.mnuBudget})
        Me.mnuReports.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.mnuReports.ForeColor = System.Drawing.Color.White
        Me.mnuReports.Image = CType(resources.GetObject("mnuReports.Image"), System.Drawing.Image)
        Me.mnuReports.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.mnuReports.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuReports.Name = "mnuReports"
        Me.mnuReports.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuReports.Size = New System.Drawing.Size(120, 70)
        Me.mnuReports.Text = "업무마감"
        Me.mnuReports.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'mnuUserAttend
        '
        Me.mnuUserAttend.Name = "mnuUserAttend"
        Me.mnuUserAttend.Size = New System.Drawing.Size(150, 26)
        Me.mnuUserAttend.Text = "출근/퇴근"
        '
        'mnuReportsLine1
        '
        Me.mnuReportsLine1.Name = "mnuReportsLine1"
        Me.mnuReportsLine1.Size = New System.Drawing.Size(147, 6)
        '
        'mnuAttend
        '
        Me.mnuAttend.Name = "mnuAttend"
        Me.mnuAttend.Size = New System.Drawing.Size(150, 26)
        Me.mnuAttend.Text = "근태관리"
        '
        'mnuPayment
        '
        Me.mnuPayment.Name = "mnuPayment"
        Me.mnuPayment.Size = New System.Drawing.Size(150, 26)
        Me.mnuPayment.Text = "매출관리"
        '
        'mnuPayReg
        '
        Me.mnuPayReg.Name = "mnuPayReg"
        Me.mnuPayReg.Size = New System.Drawing.Size(150, 26)
        Me.mnuPayReg.Text = "경비관리"
        '
        'mnuReportsLine2
        '
        Me.mnuReportsLine2.Name = "mnuReportsLine2"
        Me.mnuReportsLine2.Size = New System.Drawing.Size(147, 6)
        '
        'mnuRealStock
        '
        Me.mnuRealStock.Name = "mnuRealStock"
        Me.mnuRealStock.Size = New System.Drawing.Size(150, 26)
        Me.mnuRealStock.Text = "재고조사"
        '
        'mnuReportsList
        '
        Me.mnuReportsList.Name = "mnuReportsList"
        Me.mnuReportsList.Size = New System.Drawing.Size(150, 26)
        Me.mnuReportsList.Text = "손익자료"
        '
        'mnuBudget
        '
        Me.mnuBudget.Name = "mnuBudget"
        Me.mnuBudget.Size = New System.Drawing.Size(150, 26)
        Me.mnuBudget.Text = "예산등록"
        '
        'mnuMenuReg
        '
        Me.mnuMenuReg.AutoSize = False
        Me.mnuMenuReg.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.mnuMenuReg.ForeColor = System.Drawing.Color.White
        Me.mnuMenuReg.Image = CType(resources.GetObject("mnuMenuReg.Image"), System.Drawing.Image)
        Me.mnuMenuReg.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.mnuMenuReg.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuMenuReg.Name = "mnuMenuReg"
        Me.mnuMenuReg.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuMenuReg.Size = New System.Drawing.Size(120, 70)
        Me.mnuMenuReg.Text = "메뉴관리"
        Me.mnuMenuReg.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'mnuOutputCart
        '
        Me.mnuOutputCart.AutoSize = False
        Me.mnuOutputCart.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.mnuOutputCart.ForeColor = System.Drawing.Color.White
        Me.mnuOutputCart.Image = CType(resources.GetObject("mnuOutputCart.Image"), System.Drawing.Image)
        Me.mnuOutputCart.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.mnuOutputCart.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOutputCart.Name = "mnuOutputCart"
        Me.mnuOutputCart.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuOutputCart.Size = New System.Drawing.Size(120, 70)
        Me.mnuOutputCart.Text = "입고내역"
        Me.mnuOutputCart.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'mnuEstimateReg
        '
        Me.mnuEstimateReg.AutoSize = False
        Me.mnuEstimateReg.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.mnuEstimateReg.ForeColor = System.Drawing.Color.White
        Me.mnuEstimateReg.Image = CType(resources.GetObject("mnuEstimateReg.Image"), System.Drawing.Image)
        Me.mnuEstimateReg.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.mnuEstimateReg.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEstimateReg.Name = "mnuEstimateReg"
        Me.mnuEstimateReg.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuEstimateReg.Size = New System.Drawing.Size(120, 70)
        Me.mnuEstimateReg.Text = "발주등록"
        Me.mnuEstimateReg.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'mnuDoList
        '
        Me.mnuDoList.AutoSize = False
        Me.mnuDoList.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.mnuDoList.ForeColor = System.Drawing.Color.White
        Me.mnuDoList.Image = CType(resources.GetObject("mnuDoList.Image"), System.Drawing.Image)
        Me.mnuDoList.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.mnuDoList.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuDoList.Name = "mnuDoList"
        Me.mnuDoList.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuDoList.Size = New System.Drawing.Size(120, 70)
        Me.mnuDoList.Text = "매입원장"
        Me.mnuDoList.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'mnuCommunityList
        '
        Me.mnuCommunityList.AutoSize = False
        Me.mnuCommunityList.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.mnuCommunityList.ForeColor = System.Drawing.Color.White
        Me.mnuCommunityList.Image = CType(resources.GetObject("mnuCommunityList.Image"), System.Drawing.Image)
        Me.mnuCommunityList.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.mnuCommunityList.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuCommunityList.Name = "mnuCommunityList"
        Me.mnuCommunityList.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuCommunityList.Size = New System.Drawing.Size(120, 70)
        Me.mnuCommunityList.Text = "쪽지함"
        Me.mnuCommunityList.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'mnuSys
        '
        Me.mnuSys.AutoSize = False
        Me.mnuSys.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMemberInfo, Me.mnuSysConfig, Me.mnuMenuConfig, Me.ToolStripSeparator1, Me.mnuGoodsSearch, Me.mnuNoteMsgList, Me.ToolStripSeparator2, Me.mnuRemote, Me.mnuProgramInfo, Me.mnuChangeID, Me.mnuLogout, Me.mnuProgramExit})
        Me.mnuSys.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.mnuSys.ForeColor = System.Drawing.Color.White
        Me.mnuSys.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.mnuSys.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSys.Name = "mnuSys"
        Me.mnuSys.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuSys.Size = New System.Drawing.Size(120, 70)
        Me.mnuSys.Text = "시스템관리"
        Me.mnuSys.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'mnuMemberInfo
        '
        Me.mnuMemberInfo.Name = "mnuMemberInfo"
        Me.mnuMemberInfo.Size = New System.Drawing.Size(209, 26)
        Me.mnuMemberInfo.Text = "내정보"
        '
        'mnuSysConfig
        '
        Me.mnuSysConfig.Name = "mnuSysConfig"
        Me.mnuSysConfig.Size = New System.Drawing.Size(209, 26)
        Me.mnuSysConfig.Text = "환경설정"
        '
        'mnuMenuConfig
        '
        Me.mnuMenuConfig.Name = "mnuMenuConfig"
        Me.mnuMenuConfig.Size = New System.Drawing.Size(209, 26)
        Me.mnuMenuConfig.Text = "메뉴 환경설정"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(206, 6)
        '
        'mnuGoodsSearch
        '
        Me.mnuGoodsSearch.Name = "mnuGoodsSearch"
        Me.mnuGoodsSearch.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuGoodsSearch.Size = New System.Drawing.Size(209, 26)
        Me.mnuGoodsSearch.Text = "상품 빠른조회"
        '
        'mnuNoteMsgList
        '
        Me.mnuNoteMsgList.Name = "mnuNoteMsgList"
        Me.mnuNoteMsgList.Size = New System.Drawing.Size(209, 26)
        Me.mnuNoteMsgList.Text = "쪽지함"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(206, 6)
        '
        'mnuRemote
        '
        Me.mnuRemote.Name = "mnuRemote"
        Me.mnuRemote.Size = New System.Drawing.Size(209, 26)
        Me.mnuRemote.Text = "원격지원요청"
        '
        'mnuProgramInfo
        '
        Me.mnuProgramInfo.Name = "mnuProgramInfo"
        Me.mnuProgramInfo.Size = New System.Drawing.Size(209, 26)
        Me.mnuProgramInfo.Text = "프로그램 정보"
        '
        'mnuChangeID
        '
        Me.mnuChangeID.Name = "mnuChangeID"
        Me.mnuChangeID.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.mnuChangeID.Size = New System.Drawing.Size(209, 26)
        Me.mnuChangeID.Text = "아이디 전환"
        Me.mnuChangeID.Visible = False
        '
        'mnuLogout
        '
        Me.mnuLogout.Name = "mnuLogout"
        Me.mnuLogout.Size = New System.Drawing.Size(209, 26)
        Me.mnuLogout.Text = "로그아웃"
        Me.mnuLogout.Visible = False
        '
        'mnuProgramExit
        '
        Me.mnuProgramExit.Name = "mnuProgramExit"
        Me.mnuProgramExit.Size = New System.Drawing.Size(209, 26)
        Me.mnuProgramExit.Text = "프로그램 종료"
        '
        'frmMainMDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1423, 562)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.mnuMainOpenWindows)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.mnuMainMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuMainOpenWindows
        Me.MinimumSize = New System.Drawing.Size(1200, 400)
        Me.Name = "frmMainMDI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "두탑Order"
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.mnuMainMenu.ResumeLayout(False)
        Me.mnuMainMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblStatus1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblUser As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblStatusSms As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents mnuMainOpenWindows As System.Windows.Forms.MenuStrip
    Friend WithEvents txtMessage As Quariza.VistaBox
    Friend WithEvents mnuMainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents lblStatusEtcMemo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuOutputCart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCommunityList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSys As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblCompanyZalsanix As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mnuSysConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLogout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProgramInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProgramExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEstimateReg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNoteMsgList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMemberInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenuReg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bgwMemo As System.ComponentModel.BackgroundWorker
    Friend WithEvents mnuRemote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAttend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPayment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReportsLine2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuReportsList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRealStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenuConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPayReg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGoodsSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDoList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChangeID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBudget As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUserAttend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReportsLine1 As System.Windows.Forms.ToolStripSeparator
End Class
