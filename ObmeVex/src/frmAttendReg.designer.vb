Partial Class frmAttendReg
    Inherits ObmeVex.frm1MdiChildParentNew

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttendReg))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnMemberModify = New Quariza.PriviNixButtonTop()
        Me.cboProcess = New Quariza.VistaCombo()
        Me.dtpSearchDoDate = New Quariza.PriviNixDateTermPicker()
        Me.dgvList = New Quariza.VistaGrid()
        Me.SelectTF = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DoDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProcessText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MemberName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayDivText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DefaultPriceOrg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPriceShow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StartTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EndTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeTerm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeBasic = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeBasicPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeOT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeOTPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeNight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeNightPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeEtc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeEtcPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeWeek = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeWeekPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceCar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceEtc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceRate1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceRate2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceRate5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceRate6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceSum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EtcMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HealthLicEnd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WorkHour = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CompanyPayRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PhoneBookIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AttendIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayDiv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AttRate1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AttRate2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AttRate5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AttRate6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.attAutoPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnDefaultPriceInput = New Quariza.PriviNixButtonTop()
        Me.btnOption1 = New Quariza.PriviNixButtonTop()
        Me.pnlOptionDetail1 = New Quariza.VistaFlatPanel()
        Me.txtAttRate4 = New Quariza.VistaBox()
        Me.txtAttRate6 = New Quariza.VistaBox()
        Me.txtAttRate5 = New Quariza.VistaBox()
        Me.txtAttRate3 = New Quariza.VistaBox()
        Me.txtAttRate2 = New Quariza.VistaBox()
        Me.txtAttRate1 = New Quariza.VistaBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.rdoTax = New System.Windows.Forms.Panel()
        Me.rdoTax_False = New System.Windows.Forms.RadioButton()
        Me.rdoTax_True = New System.Windows.Forms.RadioButton()
        Me.txtPriceShareRate = New Quariza.VistaBox()
        Me.txtPriceEtcRate = New Quariza.VistaBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnCopy = New Quariza.PriviNixButtonTop()
        Me.chkAllDateTF = New System.Windows.Forms.CheckBox()
        Me.cboSumDiv = New Quariza.VistaCombo()
        Me.pnlStatus.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.pnTopButton.SuspendLayout()
        Me.pnlContents.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOptionDetail1.SuspendLayout()
        Me.rdoTax.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.chkAllDateTF)
        Me.pnlSearch.Controls.Add(Me.cboSumDiv)
        Me.pnlSearch.Controls.Add(Me.cboProcess)
        Me.pnlSearch.Controls.Add(Me.dtpSearchDoDate)
        Me.pnlSearch.Controls.SetChildIndex(Me.txtKeyword, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.dtpSearchDoDate, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.cboProcess, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.cboSumDiv, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.chkAllDateTF, 0)
        '
        'txtKeyword
        '
        Me.txtKeyword.Location = New System.Drawing.Point(480, 10)
        '
        'pnlContents
        '
        Me.pnlContents.Controls.Add(Me.dgvList)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnOption1)
        Me.Panel1.Controls.Add(Me.btnCopy)
        Me.Panel1.Controls.Add(Me.btnDefaultPriceInput)
        Me.Panel1.Controls.Add(Me.btnMemberModify)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentPrint, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentClose, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentRefresh, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentExcel, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentInit, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentSave, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentDelete, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnMemberModify, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnDefaultPriceInput, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnCopy, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnOption1, 0)
        '
        'btnParentClose
        '
        Me.btnParentClose.Location = New System.Drawing.Point(784, 8)
        '
        'btnParentPrint
        '
        Me.btnParentPrint.Location = New System.Drawing.Point(608, 8)
        '
        'btnParentExcel
        '
        Me.btnParentExcel.Location = New System.Drawing.Point(696, 8)
        '
        'btnParentInit
        '
        Me.btnParentInit.Location = New System.Drawing.Point(224, 8)
        Me.btnParentInit.Size = New System.Drawing.Size(96, 32)
        Me.btnParentInit.Text = "직원 추가"
        '
        'btnParentDelete
        '
        Me.btnParentDelete.Location = New System.Drawing.Point(520, 8)
        '
        'btnParentSave
        '
        Me.btnParentSave.Location = New System.Drawing.Point(432, 8)
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(608, 10)
        '
        'btnMemberModify
        '
        Me.btnMemberModify.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnMemberModify.fnSoftButton = True
        Me.btnMemberModify.Image = CType(resources.GetObject("btnMemberModify.Image"), System.Drawing.Image)
        Me.btnMemberModify.Location = New System.Drawing.Point(328, 8)
        Me.btnMemberModify.Name = "btnMemberModify"
        Me.btnMemberModify.SetImageXGap = 0
        Me.btnMemberModify.SetImageYGap = 0
        Me.btnMemberModify.SetXGap = 8
        Me.btnMemberModify.SetYGap = 0
        Me.btnMemberModify.Size = New System.Drawing.Size(96, 32)
        Me.btnMemberModify.TabIndex = 9
        Me.btnMemberModify.Text = "직원 수정"
        Me.btnMemberModify.UseVisualStyleBackColor = False
        '
        'cboProcess
        '
        Me.cboProcess.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboProcess.DropDownHeight = 320
        Me.cboProcess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProcess.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboProcess.FormattingEnabled = True
        Me.cboProcess.IntegralHeight = False
        Me.cboProcess.ItemHeight = 15
        Me.cboProcess.Location = New System.Drawing.Point(256, 10)
        Me.cboProcess.Name = "cboProcess"
        Me.cboProcess.Size = New System.Drawing.Size(104, 21)
        Me.cboProcess.TabIndex = 9
        '
        'dtpSearchDoDate
        '
        Me.dtpSearchDoDate.BackColor = System.Drawing.Color.Transparent
        Me.dtpSearchDoDate.fnSetCalendarEnentEnabled = False
        Me.dtpSearchDoDate.fnSetCustomFormat = "yyyy-MM-dd"
        Me.dtpSearchDoDate.fnSetCustomFormatUseTF = False
        Me.dtpSearchDoDate.fnSetEnterToTabTF = False
        Me.dtpSearchDoDate.fnSetMaxTerm = 36
        Me.dtpSearchDoDate.fnSetPreNextTerm = Quariza.PriviNixDateTermPicker.PreNextTermDiv.TermDay
        Me.dtpSearchDoDate.fnSetViewDefaultTerm = True
        Me.dtpSearchDoDate.fnSetViewTermEnabled = True
        Me.dtpSearchDoDate.Location = New System.Drawing.Point(8, 10)
        Me.dtpSearchDoDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpSearchDoDate.Name = "dtpSearchDoDate"
        Me.dtpSearchDoDate.Size = New System.Drawing.Size(240, 21)
        Me.dtpSearchDoDate.TabIndex = 8
        '
        'dgvList
        '
        Me.dgvList.AllowDrop = True
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.AllowUserToOrderColumns = True
        Me.dgvList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvList.BackgroundColor = System.Drawing.Color.White
        Me.dgvList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvList.ColumnHeadersHeight = 24
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectTF, Me.DoDate, Me.ProcessText, Me.MemberName, Me.PayDivText, Me.DefaultPriceOrg, Me.GoodsPriceShow, Me.StartTime, Me.EndTime, Me.TimeTerm, Me.TimeBasic, Me.TimeBasicPrice, Me.TimeOT, Me.TimeOTPrice, Me.TimeNight, Me.TimeNightPrice, Me.TimeEtc, Me.TimeEtcPrice, Me.TimeWeek, Me.TimeWeekPrice, Me.PriceCar, Me.PriceEtc, Me.GoodsPrice, Me.PriceRate1, Me.PriceRate2, Me.PriceRate5, Me.PriceRate6, Me.PriceSum, Me.EtcMemo, Me.HealthLicEnd, Me.WorkHour, Me.CompanyPayRate, Me.PhoneBookIdx, Me.AttendIdx, Me.PayDiv, Me.AttRate1, Me.AttRate2, Me.AttRate5, Me.AttRate6, Me.attAutoPrice})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvList.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvList.fnCurrentListItemKey = ""
        Me.dgvList.fnDataUpdateTF = False
        Me.dgvList.fnFullRowSelectTF = True
        Me.dgvList.fnSelectedIndex = -1
        Me.dgvList.fnSetColumnSizeSaveTF = True
        Me.dgvList.fnSetColumnSizeSaveXMLTF = False
        Me.dgvList.fnSetEnterToTabTF = False
        Me.dgvList.fnSetHearderCombineTF = False
        Me.dgvList.fnSetShowRowNumber = False
        Me.dgvList.fnUseFilterTF = False
        Me.dgvList.fnUseFinderTF = True
        Me.dgvList.fnUseHideTF = False
        Me.dgvList.fnUseTopRowTF = False
        Me.dgvList.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvList.Location = New System.Drawing.Point(0, 0)
        Me.dgvList.Name = "dgvList"
        Me.dgvList.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvList.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvList.RowHeadersVisible = False
        Me.dgvList.RowHeadersWidth = 50
        Me.dgvList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvList.RowTemplate.Height = 23
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvList.ShowCellErrors = False
        Me.dgvList.ShowCellToolTips = False
        Me.dgvList.ShowEditingIcon = False
        Me.dgvList.ShowRowErrors = False
        Me.dgvList.Size = New System.Drawing.Size(1240, 536)
        Me.dgvList.TabIndex = 2
        '
        'SelectTF
        '
        Me.SelectTF.HeaderText = "선택"
        Me.SelectTF.Name = "SelectTF"
        Me.SelectTF.Width = 40
        '
        'DoDate
        '
        Me.DoDate.DataPropertyName = "DoDate"
        Me.DoDate.HeaderText = "일자"
        Me.DoDate.Name = "DoDate"
        Me.DoDate.ReadOnly = True
        Me.DoDate.Width = 90
        '
        'ProcessText
        '
        Me.ProcessText.DataPropertyName = "ProcessText"
        Me.ProcessText.HeaderText = "상태"
        Me.ProcessText.Name = "ProcessText"
        Me.ProcessText.ReadOnly = True
        Me.ProcessText.Width = 60
        '
        'MemberName
        '
        Me.MemberName.DataPropertyName = "MemberName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.MemberName.DefaultCellStyle = DataGridViewCellStyle5
        Me.MemberName.HeaderText = "직원명"
        Me.MemberName.Name = "MemberName"
        Me.MemberName.ReadOnly = True
        '
        'PayDivText
        '
        Me.PayDivText.DataPropertyName = "PayDivText"
        Me.PayDivText.HeaderText = "고용형태"
        Me.PayDivText.Name = "PayDivText"
        Me.PayDivText.ReadOnly = True
        Me.PayDivText.Width = 80
        '
        'DefaultPriceOrg
        '
        Me.DefaultPriceOrg.DataPropertyName = "DefaultPriceOrg"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.NullValue = Nothing
        Me.DefaultPriceOrg.DefaultCellStyle = DataGridViewCellStyle6
        Me.DefaultPriceOrg.HeaderText = "기준금액"
        Me.DefaultPriceOrg.Name = "DefaultPriceOrg"
        Me.DefaultPriceOrg.Width = 80
        '
        'GoodsPriceShow
        '
        Me.GoodsPriceShow.DataPropertyName = "GoodsPriceShow"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPriceShow.DefaultCellStyle = DataGridViewCellStyle7
        Me.GoodsPriceShow.HeaderText = "시급"
        Me.GoodsPriceShow.Name = "GoodsPriceShow"
        Me.GoodsPriceShow.Width = 80
        '
        'StartTime
        '
        Me.StartTime.DataPropertyName = "StartTime"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.NullValue = Nothing
        Me.StartTime.DefaultCellStyle = DataGridViewCellStyle8
        Me.StartTime.HeaderText = "출근"
        Me.StartTime.Name = "StartTime"
        Me.StartTime.Width = 60
        '
        'EndTime
        '
        Me.EndTime.DataPropertyName = "EndTime"
        Me.EndTime.HeaderText = "퇴근"
        Me.EndTime.Name = "EndTime"
        Me.EndTime.Width = 60
        '
        'TimeTerm
        '
        Me.TimeTerm.DataPropertyName = "TimeTerm"
        Me.TimeTerm.HeaderText = "시간"
        Me.TimeTerm.Name = "TimeTerm"
        Me.TimeTerm.ReadOnly = True
        Me.TimeTerm.Width = 60
        '
        'TimeBasic
        '
        Me.TimeBasic.DataPropertyName = "TimeBasic"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TimeBasic.DefaultCellStyle = DataGridViewCellStyle9
        Me.TimeBasic.HeaderText = "기본"
        Me.TimeBasic.Name = "TimeBasic"
        Me.TimeBasic.Width = 60
        '
        'TimeBasicPrice
        '
        Me.TimeBasicPrice.DataPropertyName = "TimeBasicPrice"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TimeBasicPrice.DefaultCellStyle = DataGridViewCellStyle10
        Me.TimeBasicPrice.HeaderText = "기본급여"
        Me.TimeBasicPrice.Name = "TimeBasicPrice"
        Me.TimeBasicPrice.ReadOnly = True
        Me.TimeBasicPrice.Width = 60
        '
        'TimeOT
        '
        Me.TimeOT.DataPropertyName = "TimeOT"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TimeOT.DefaultCellStyle = DataGridViewCellStyle11
        Me.TimeOT.HeaderText = "O/T"
        Me.TimeOT.Name = "TimeOT"
        Me.TimeOT.Width = 60
        '
        'TimeOTPrice
        '
        Me.TimeOTPrice.DataPropertyName = "TimeOTPrice"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TimeOTPrice.DefaultCellStyle = DataGridViewCellStyle12
        Me.TimeOTPrice.HeaderText = "OT급여"
        Me.TimeOTPrice.Name = "TimeOTPrice"
        Me.TimeOTPrice.ReadOnly = True
        Me.TimeOTPrice.Width = 60
        '
        'TimeNight
        '
        Me.TimeNight.DataPropertyName = "TimeNight"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TimeNight.DefaultCellStyle = DataGridViewCellStyle13
        Me.TimeNight.HeaderText = "심야"
        Me.TimeNight.Name = "TimeNight"
        Me.TimeNight.Width = 60
        '
        'TimeNightPrice
        '
        Me.TimeNightPrice.DataPropertyName = "TimeNightPrice"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TimeNightPrice.DefaultCellStyle = DataGridViewCellStyle14
        Me.TimeNightPrice.HeaderText = "심야급여"
        Me.TimeNightPrice.Name = "TimeNightPrice"
        Me.TimeNightPrice.ReadOnly = True
        Me.TimeNightPrice.Width = 60
        '
        'TimeEtc
        '
        Me.TimeEtc.DataPropertyName = "TimeEtc"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TimeEtc.DefaultCellStyle = DataGridViewCellStyle15
        Me.TimeEtc.HeaderText = "특근"
        Me.TimeEtc.Name = "TimeEtc"
        Me.TimeEtc.Width = 60
        '
        'TimeEtcPrice
        '
        Me.TimeEtcPrice.DataPropertyName = "TimeEtcPrice"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TimeEtcPrice.DefaultCellStyle = DataGridViewCellStyle16
        Me.TimeEtcPrice.HeaderText = "특근급여"
        Me.TimeEtcPrice.Name = "TimeEtcPrice"
        Me.TimeEtcPrice.ReadOnly = True
        Me.TimeEtcPrice.Width = 60
        '
        'TimeWeek
        '
        Me.TimeWeek.DataPropertyName = "TimeWeek"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TimeWeek.DefaultCellStyle = DataGridViewCellStyle17
        Me.TimeWeek.HeaderText = "주휴"
        Me.TimeWeek.Name = "TimeWeek"
        Me.TimeWeek.Width = 60
        '
        'TimeWeekPrice
        '
        Me.TimeWeekPrice.DataPropertyName = "TimeWeekPrice"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TimeWeekPrice.DefaultCellStyle = DataGridViewCellStyle18
        Me.TimeWeekPrice.HeaderText = "주휴급여"
        Me.TimeWeekPrice.Name = "TimeWeekPrice"
        Me.TimeWeekPrice.ReadOnly = True
        Me.TimeWeekPrice.Width = 60
        '
        'PriceCar
        '
        Me.PriceCar.DataPropertyName = "PriceCar"
        Me.PriceCar.HeaderText = "교통비"
        Me.PriceCar.Name = "PriceCar"
        Me.PriceCar.Width = 60
        '
        'PriceEtc
        '
        Me.PriceEtc.DataPropertyName = "PriceEtc"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PriceEtc.DefaultCellStyle = DataGridViewCellStyle19
        Me.PriceEtc.HeaderText = "기타수당"
        Me.PriceEtc.Name = "PriceEtc"
        Me.PriceEtc.Width = 90
        '
        'GoodsPrice
        '
        Me.GoodsPrice.DataPropertyName = "GoodsPrice"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.NullValue = Nothing
        Me.GoodsPrice.DefaultCellStyle = DataGridViewCellStyle20
        Me.GoodsPrice.HeaderText = "합계금액"
        Me.GoodsPrice.Name = "GoodsPrice"
        Me.GoodsPrice.ReadOnly = True
        Me.GoodsPrice.Width = 90
        '
        'PriceRate1
        '
        Me.PriceRate1.DataPropertyName = "PriceRate1"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PriceRate1.DefaultCellStyle = DataGridViewCellStyle21
        Me.PriceRate1.HeaderText = "3대보험"
        Me.PriceRate1.Name = "PriceRate1"
        Me.PriceRate1.ReadOnly = True
        Me.PriceRate1.Width = 80
        '
        'PriceRate2
        '
        Me.PriceRate2.DataPropertyName = "PriceRate2"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PriceRate2.DefaultCellStyle = DataGridViewCellStyle22
        Me.PriceRate2.HeaderText = "산재보험"
        Me.PriceRate2.Name = "PriceRate2"
        Me.PriceRate2.ReadOnly = True
        Me.PriceRate2.Width = 80
        '
        'PriceRate5
        '
        Me.PriceRate5.DataPropertyName = "PriceRate5"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PriceRate5.DefaultCellStyle = DataGridViewCellStyle23
        Me.PriceRate5.HeaderText = "월/연차수당"
        Me.PriceRate5.Name = "PriceRate5"
        Me.PriceRate5.ReadOnly = True
        Me.PriceRate5.Width = 80
        '
        'PriceRate6
        '
        Me.PriceRate6.DataPropertyName = "PriceRate6"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PriceRate6.DefaultCellStyle = DataGridViewCellStyle24
        Me.PriceRate6.HeaderText = "퇴직연금"
        Me.PriceRate6.Name = "PriceRate6"
        Me.PriceRate6.ReadOnly = True
        Me.PriceRate6.Width = 80
        '
        'PriceSum
        '
        Me.PriceSum.DataPropertyName = "PriceSum"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PriceSum.DefaultCellStyle = DataGridViewCellStyle25
        Me.PriceSum.HeaderText = "총액"
        Me.PriceSum.Name = "PriceSum"
        Me.PriceSum.ReadOnly = True
        Me.PriceSum.Width = 90
        '
        'EtcMemo
        '
        Me.EtcMemo.DataPropertyName = "EtcMemo"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.EtcMemo.DefaultCellStyle = DataGridViewCellStyle26
        Me.EtcMemo.HeaderText = "비고"
        Me.EtcMemo.Name = "EtcMemo"
        Me.EtcMemo.Width = 120
        '
        'HealthLicEnd
        '
        Me.HealthLicEnd.DataPropertyName = "HealthLicEnd"
        Me.HealthLicEnd.HeaderText = "보건증만료일"
        Me.HealthLicEnd.Name = "HealthLicEnd"
        Me.HealthLicEnd.ReadOnly = True
        Me.HealthLicEnd.Width = 80
        '
        'WorkHour
        '
        Me.WorkHour.DataPropertyName = "WorkHour"
        Me.WorkHour.HeaderText = "일근무시간"
        Me.WorkHour.Name = "WorkHour"
        Me.WorkHour.ReadOnly = True
        Me.WorkHour.Visible = False
        Me.WorkHour.Width = 80
        '
        'CompanyPayRate
        '
        Me.CompanyPayRate.DataPropertyName = "CompanyPayRate"
        Me.CompanyPayRate.HeaderText = "CompanyPayRate"
        Me.CompanyPayRate.Name = "CompanyPayRate"
        Me.CompanyPayRate.Visible = False
        '
        'PhoneBookIdx
        '
        Me.PhoneBookIdx.DataPropertyName = "PhoneBookIdx"
        DataGridViewCellStyle27.NullValue = "0"
        Me.PhoneBookIdx.DefaultCellStyle = DataGridViewCellStyle27
        Me.PhoneBookIdx.HeaderText = "PhoneBookIdx"
        Me.PhoneBookIdx.Name = "PhoneBookIdx"
        Me.PhoneBookIdx.Visible = False
        '
        'AttendIdx
        '
        Me.AttendIdx.DataPropertyName = "AttendIdx"
        Me.AttendIdx.HeaderText = "AttendIdx"
        Me.AttendIdx.Name = "AttendIdx"
        Me.AttendIdx.Visible = False
        '
        'PayDiv
        '
        Me.PayDiv.DataPropertyName = "PayDiv"
        Me.PayDiv.HeaderText = "PayDiv"
        Me.PayDiv.Name = "PayDiv"
        Me.PayDiv.Visible = False
        '
        'AttRate1
        '
        Me.AttRate1.DataPropertyName = "AttRate1"
        Me.AttRate1.HeaderText = "AttRate1"
        Me.AttRate1.Name = "AttRate1"
        Me.AttRate1.Visible = False
        '
        'AttRate2
        '
        Me.AttRate2.DataPropertyName = "AttRate2"
        Me.AttRate2.HeaderText = "AttRate2"
        Me.AttRate2.Name = "AttRate2"
        Me.AttRate2.Visible = False
        '
        'AttRate5
        '
        Me.AttRate5.DataPropertyName = "AttRate5"
        Me.AttRate5.HeaderText = "AttRate5"
        Me.AttRate5.Name = "AttRate5"
        Me.AttRate5.Visible = False
        '
        'AttRate6
        '
        Me.AttRate6.DataPropertyName = "AttRate6"
        Me.AttRate6.HeaderText = "AttRate6"
        Me.AttRate6.Name = "AttRate6"
        Me.AttRate6.Visible = False
        '
        'attAutoPrice
        '
        Me.attAutoPrice.DataPropertyName = "AutoPrice"
        Me.attAutoPrice.HeaderText = "attAutoPrice"
        Me.attAutoPrice.Name = "attAutoPrice"
        Me.attAutoPrice.Visible = False
        '
        'btnDefaultPriceInput
        '
        Me.btnDefaultPriceInput.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnDefaultPriceInput.fnSoftButton = True
        Me.btnDefaultPriceInput.Image = CType(resources.GetObject("btnDefaultPriceInput.Image"), System.Drawing.Image)
        Me.btnDefaultPriceInput.Location = New System.Drawing.Point(1072, 8)
        Me.btnDefaultPriceInput.Name = "btnDefaultPriceInput"
        Me.btnDefaultPriceInput.SetImageXGap = 0
        Me.btnDefaultPriceInput.SetImageYGap = 0
        Me.btnDefaultPriceInput.SetXGap = 8
        Me.btnDefaultPriceInput.SetYGap = 0
        Me.btnDefaultPriceInput.Size = New System.Drawing.Size(96, 32)
        Me.btnDefaultPriceInput.TabIndex = 9
        Me.btnDefaultPriceInput.Text = "월급주마감"
        Me.btnDefaultPriceInput.UseVisualStyleBackColor = False
        Me.btnDefaultPriceInput.Visible = False
        '
        'btnOption1
        '
        Me.btnOption1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnOption1.fnSoftButton = True
        Me.btnOption1.Image = CType(resources.GetObject("btnOption1.Image"), System.Drawing.Image)
        Me.btnOption1.Location = New System.Drawing.Point(88, 8)
        Me.btnOption1.Name = "btnOption1"
        Me.btnOption1.SetImageXGap = -4
        Me.btnOption1.SetImageYGap = 0
        Me.btnOption1.SetXGap = 8
        Me.btnOption1.SetYGap = 0
        Me.btnOption1.Size = New System.Drawing.Size(25, 32)
        Me.btnOption1.TabIndex = 10
        Me.btnOption1.Text = " "
        Me.btnOption1.UseVisualStyleBackColor = False
        '
        'pnlOptionDetail1
        '
        Me.pnlOptionDetail1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.pnlOptionDetail1.Controls.Add(Me.txtAttRate4)
        Me.pnlOptionDetail1.Controls.Add(Me.txtAttRate6)
        Me.pnlOptionDetail1.Controls.Add(Me.txtAttRate5)
        Me.pnlOptionDetail1.Controls.Add(Me.txtAttRate3)
        Me.pnlOptionDetail1.Controls.Add(Me.txtAttRate2)
        Me.pnlOptionDetail1.Controls.Add(Me.txtAttRate1)
        Me.pnlOptionDetail1.Controls.Add(Me.Label17)
        Me.pnlOptionDetail1.Controls.Add(Me.Label15)
        Me.pnlOptionDetail1.Controls.Add(Me.Label21)
        Me.pnlOptionDetail1.Controls.Add(Me.Label13)
        Me.pnlOptionDetail1.Controls.Add(Me.Label20)
        Me.pnlOptionDetail1.Controls.Add(Me.Label9)
        Me.pnlOptionDetail1.Controls.Add(Me.Label10)
        Me.pnlOptionDetail1.Controls.Add(Me.rdoTax)
        Me.pnlOptionDetail1.Controls.Add(Me.txtPriceShareRate)
        Me.pnlOptionDetail1.Controls.Add(Me.txtPriceEtcRate)
        Me.pnlOptionDetail1.Controls.Add(Me.Label2)
        Me.pnlOptionDetail1.Controls.Add(Me.Label1)
        Me.pnlOptionDetail1.Controls.Add(Me.Label4)
        Me.pnlOptionDetail1.Controls.Add(Me.Label16)
        Me.pnlOptionDetail1.Controls.Add(Me.Label14)
        Me.pnlOptionDetail1.Controls.Add(Me.Label19)
        Me.pnlOptionDetail1.Controls.Add(Me.Label12)
        Me.pnlOptionDetail1.Controls.Add(Me.Label18)
        Me.pnlOptionDetail1.Controls.Add(Me.Label11)
        Me.pnlOptionDetail1.Controls.Add(Me.Label3)
        Me.pnlOptionDetail1.Controls.Add(Me.Label8)
        Me.pnlOptionDetail1.fnColorType = Quariza.VistaFlatPanel.ColorType.JellyBeans
        Me.pnlOptionDetail1.fnSetText = "비율 옵션"
        Me.pnlOptionDetail1.fnTitleVisibleTF = True
        Me.pnlOptionDetail1.Location = New System.Drawing.Point(88, 40)
        Me.pnlOptionDetail1.Name = "pnlOptionDetail1"
        Me.pnlOptionDetail1.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.pnlOptionDetail1.Size = New System.Drawing.Size(264, 360)
        Me.pnlOptionDetail1.TabIndex = 5
        Me.pnlOptionDetail1.Visible = False
        '
        'txtAttRate4
        '
        Me.txtAttRate4.fnAutoTrimTF = True
        Me.txtAttRate4.fnInputAutoComma = True
        Me.txtAttRate4.fnInputDecimalPoint = True
        Me.txtAttRate4.fnInputMinus = False
        Me.txtAttRate4.fnInputNumber = True
        Me.txtAttRate4.fnInputPlus = False
        Me.txtAttRate4.fnInputRequire = False
        Me.txtAttRate4.fnSetBackColorChange = True
        Me.txtAttRate4.fnSetEnterToTabTF = False
        Me.txtAttRate4.fnTextDefault = ""
        Me.txtAttRate4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAttRate4.Location = New System.Drawing.Point(144, 256)
        Me.txtAttRate4.MaxLength = 10
        Me.txtAttRate4.Name = "txtAttRate4"
        Me.txtAttRate4.Size = New System.Drawing.Size(56, 21)
        Me.txtAttRate4.TabIndex = 47
        Me.txtAttRate4.Text = "0.01"
        Me.txtAttRate4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAttRate6
        '
        Me.txtAttRate6.fnAutoTrimTF = True
        Me.txtAttRate6.fnInputAutoComma = True
        Me.txtAttRate6.fnInputDecimalPoint = True
        Me.txtAttRate6.fnInputMinus = False
        Me.txtAttRate6.fnInputNumber = True
        Me.txtAttRate6.fnInputPlus = False
        Me.txtAttRate6.fnInputRequire = False
        Me.txtAttRate6.fnSetBackColorChange = True
        Me.txtAttRate6.fnSetEnterToTabTF = False
        Me.txtAttRate6.fnTextDefault = ""
        Me.txtAttRate6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAttRate6.Location = New System.Drawing.Point(144, 320)
        Me.txtAttRate6.MaxLength = 10
        Me.txtAttRate6.Name = "txtAttRate6"
        Me.txtAttRate6.Size = New System.Drawing.Size(56, 21)
        Me.txtAttRate6.TabIndex = 46
        Me.txtAttRate6.Text = "0.083"
        Me.txtAttRate6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAttRate5
        '
        Me.txtAttRate5.fnAutoTrimTF = True
        Me.txtAttRate5.fnInputAutoComma = True
        Me.txtAttRate5.fnInputDecimalPoint = True
        Me.txtAttRate5.fnInputMinus = False
        Me.txtAttRate5.fnInputNumber = True
        Me.txtAttRate5.fnInputPlus = False
        Me.txtAttRate5.fnInputRequire = False
        Me.txtAttRate5.fnSetBackColorChange = True
        Me.txtAttRate5.fnSetEnterToTabTF = False
        Me.txtAttRate5.fnTextDefault = ""
        Me.txtAttRate5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAttRate5.Location = New System.Drawing.Point(144, 288)
        Me.txtAttRate5.MaxLength = 10
        Me.txtAttRate5.Name = "txtAttRate5"
        Me.txtAttRate5.Size = New System.Drawing.Size(56, 21)
        Me.txtAttRate5.TabIndex = 45
        Me.txtAttRate5.Text = "0.0403"
        Me.txtAttRate5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAttRate3
        '
        Me.txtAttRate3.fnAutoTrimTF = True
        Me.txtAttRate3.fnInputAutoComma = True
        Me.txtAttRate3.fnInputDecimalPoint = True
        Me.txtAttRate3.fnInputMinus = False
        Me.txtAttRate3.fnInputNumber = True
        Me.txtAttRate3.fnInputPlus = False
        Me.txtAttRate3.fnInputRequire = False
        Me.txtAttRate3.fnSetBackColorChange = True
        Me.txtAttRate3.fnSetEnterToTabTF = False
        Me.txtAttRate3.fnTextDefault = ""
        Me.txtAttRate3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAttRate3.Location = New System.Drawing.Point(144, 224)
        Me.txtAttRate3.MaxLength = 10
        Me.txtAttRate3.Name = "txtAttRate3"
        Me.txtAttRate3.Size = New System.Drawing.Size(56, 21)
        Me.txtAttRate3.TabIndex = 43
        Me.txtAttRate3.Text = "0.65"
        Me.txtAttRate3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAttRate2
        '
        Me.txtAttRate2.fnAutoTrimTF = True
        Me.txtAttRate2.fnInputAutoComma = True
        Me.txtAttRate2.fnInputDecimalPoint = True
        Me.txtAttRate2.fnInputMinus = False
        Me.txtAttRate2.fnInputNumber = True
        Me.txtAttRate2.fnInputPlus = False
        Me.txtAttRate2.fnInputRequire = False
        Me.txtAttRate2.fnSetBackColorChange = True
        Me.txtAttRate2.fnSetEnterToTabTF = False
        Me.txtAttRate2.fnTextDefault = ""
        Me.txtAttRate2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAttRate2.Location = New System.Drawing.Point(144, 192)
        Me.txtAttRate2.MaxLength = 10
        Me.txtAttRate2.Name = "txtAttRate2"
        Me.txtAttRate2.Size = New System.Drawing.Size(56, 21)
        Me.txtAttRate2.TabIndex = 44
        Me.txtAttRate2.Text = "1.003"
        Me.txtAttRate2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAttRate1
        '
        Me.txtAttRate1.fnAutoTrimTF = True
        Me.txtAttRate1.fnInputAutoComma = True
        Me.txtAttRate1.fnInputDecimalPoint = True
        Me.txtAttRate1.fnInputMinus = False
        Me.txtAttRate1.fnInputNumber = True
        Me.txtAttRate1.fnInputPlus = False
        Me.txtAttRate1.fnInputRequire = False
        Me.txtAttRate1.fnSetBackColorChange = True
        Me.txtAttRate1.fnSetEnterToTabTF = False
        Me.txtAttRate1.fnTextDefault = ""
        Me.txtAttRate1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAttRate1.Location = New System.Drawing.Point(144, 160)
        Me.txtAttRate1.MaxLength = 10
        Me.txtAttRate1.Name = "txtAttRate1"
        Me.txtAttRate1.Size = New System.Drawing.Size(56, 21)
        Me.txtAttRate1.TabIndex = 42
        Me.txtAttRate1.Text = "0.08358"
        Me.txtAttRate1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label17.Location = New System.Drawing.Point(200, 320)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 21)
        Me.Label17.TabIndex = 40
        Me.Label17.Text = "%"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label15.Location = New System.Drawing.Point(200, 288)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 21)
        Me.Label15.TabIndex = 39
        Me.Label15.Text = "%"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label21.Location = New System.Drawing.Point(200, 256)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(40, 21)
        Me.Label21.TabIndex = 38
        Me.Label21.Text = "%"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label13.Location = New System.Drawing.Point(200, 192)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 21)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "%"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label20.Location = New System.Drawing.Point(200, 224)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(40, 21)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = "%"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label9.Location = New System.Drawing.Point(200, 160)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 21)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "%"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label10.Location = New System.Drawing.Point(24, 128)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 21)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "노무비 회사부담금"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdoTax
        '
        Me.rdoTax.Controls.Add(Me.rdoTax_False)
        Me.rdoTax.Controls.Add(Me.rdoTax_True)
        Me.rdoTax.Location = New System.Drawing.Point(104, 96)
        Me.rdoTax.Name = "rdoTax"
        Me.rdoTax.Size = New System.Drawing.Size(144, 24)
        Me.rdoTax.TabIndex = 34
        '
        'rdoTax_False
        '
        Me.rdoTax_False.Location = New System.Drawing.Point(64, 0)
        Me.rdoTax_False.Name = "rdoTax_False"
        Me.rdoTax_False.Size = New System.Drawing.Size(72, 24)
        Me.rdoTax_False.TabIndex = 0
        Me.rdoTax_False.Text = "미포함"
        Me.rdoTax_False.UseVisualStyleBackColor = True
        '
        'rdoTax_True
        '
        Me.rdoTax_True.Checked = True
        Me.rdoTax_True.Location = New System.Drawing.Point(0, 0)
        Me.rdoTax_True.Name = "rdoTax_True"
        Me.rdoTax_True.Size = New System.Drawing.Size(56, 24)
        Me.rdoTax_True.TabIndex = 0
        Me.rdoTax_True.TabStop = True
        Me.rdoTax_True.Text = "포함"
        Me.rdoTax_True.UseVisualStyleBackColor = True
        '
        'txtPriceShareRate
        '
        Me.txtPriceShareRate.fnAutoTrimTF = True
        Me.txtPriceShareRate.fnInputAutoComma = True
        Me.txtPriceShareRate.fnInputDecimalPoint = True
        Me.txtPriceShareRate.fnInputMinus = False
        Me.txtPriceShareRate.fnInputNumber = True
        Me.txtPriceShareRate.fnInputPlus = False
        Me.txtPriceShareRate.fnInputRequire = False
        Me.txtPriceShareRate.fnSetBackColorChange = True
        Me.txtPriceShareRate.fnSetEnterToTabTF = False
        Me.txtPriceShareRate.fnTextDefault = ""
        Me.txtPriceShareRate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPriceShareRate.Location = New System.Drawing.Point(104, 64)
        Me.txtPriceShareRate.MaxLength = 10
        Me.txtPriceShareRate.Name = "txtPriceShareRate"
        Me.txtPriceShareRate.Size = New System.Drawing.Size(80, 21)
        Me.txtPriceShareRate.TabIndex = 33
        Me.txtPriceShareRate.Text = "10"
        Me.txtPriceShareRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPriceEtcRate
        '
        Me.txtPriceEtcRate.fnAutoTrimTF = True
        Me.txtPriceEtcRate.fnInputAutoComma = True
        Me.txtPriceEtcRate.fnInputDecimalPoint = True
        Me.txtPriceEtcRate.fnInputMinus = False
        Me.txtPriceEtcRate.fnInputNumber = True
        Me.txtPriceEtcRate.fnInputPlus = False
        Me.txtPriceEtcRate.fnInputRequire = False
        Me.txtPriceEtcRate.fnSetBackColorChange = True
        Me.txtPriceEtcRate.fnSetEnterToTabTF = False
        Me.txtPriceEtcRate.fnTextDefault = ""
        Me.txtPriceEtcRate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPriceEtcRate.Location = New System.Drawing.Point(104, 32)
        Me.txtPriceEtcRate.MaxLength = 10
        Me.txtPriceEtcRate.Name = "txtPriceEtcRate"
        Me.txtPriceEtcRate.Size = New System.Drawing.Size(80, 21)
        Me.txtPriceEtcRate.TabIndex = 32
        Me.txtPriceEtcRate.Text = "3"
        Me.txtPriceEtcRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label2.Location = New System.Drawing.Point(192, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 21)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "%"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label1.Location = New System.Drawing.Point(192, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 21)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "%"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label4.Location = New System.Drawing.Point(40, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 21)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "판관비"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label16.Location = New System.Drawing.Point(24, 320)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 21)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "퇴직연금"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label14.Location = New System.Drawing.Point(24, 288)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 21)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "월/연차수당"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label19.Location = New System.Drawing.Point(24, 256)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 21)
        Me.Label19.TabIndex = 25
        Me.Label19.Text = "가사원 산재보험"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label12.Location = New System.Drawing.Point(24, 192)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 21)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "산재보험"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label18.Location = New System.Drawing.Point(24, 224)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 21)
        Me.Label18.TabIndex = 23
        Me.Label18.Text = "가사원 3대보험"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label11.Location = New System.Drawing.Point(24, 160)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 21)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "3대보험"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label3.Location = New System.Drawing.Point(40, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 21)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "부가세"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label8.Location = New System.Drawing.Point(40, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 21)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "공통비"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCopy
        '
        Me.btnCopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCopy.fnSoftButton = True
        Me.btnCopy.Image = CType(resources.GetObject("btnCopy.Image"), System.Drawing.Image)
        Me.btnCopy.Location = New System.Drawing.Point(120, 8)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.SetImageXGap = 0
        Me.btnCopy.SetImageYGap = 0
        Me.btnCopy.SetXGap = 8
        Me.btnCopy.SetYGap = 0
        Me.btnCopy.Size = New System.Drawing.Size(96, 32)
        Me.btnCopy.TabIndex = 9
        Me.btnCopy.Text = "전일 복사"
        Me.btnCopy.UseVisualStyleBackColor = False
        '
        'chkAllDateTF
        '
        Me.chkAllDateTF.BackColor = System.Drawing.Color.Transparent
        Me.chkAllDateTF.ForeColor = System.Drawing.Color.White
        Me.chkAllDateTF.Location = New System.Drawing.Point(656, 10)
        Me.chkAllDateTF.Name = "chkAllDateTF"
        Me.chkAllDateTF.Size = New System.Drawing.Size(104, 21)
        Me.chkAllDateTF.TabIndex = 10
        Me.chkAllDateTF.Text = "모든날짜"
        Me.chkAllDateTF.UseVisualStyleBackColor = False
        '
        'cboSumDiv
        '
        Me.cboSumDiv.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboSumDiv.DropDownHeight = 320
        Me.cboSumDiv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSumDiv.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboSumDiv.FormattingEnabled = True
        Me.cboSumDiv.IntegralHeight = False
        Me.cboSumDiv.ItemHeight = 15
        Me.cboSumDiv.Location = New System.Drawing.Point(368, 10)
        Me.cboSumDiv.Name = "cboSumDiv"
        Me.cboSumDiv.Size = New System.Drawing.Size(104, 21)
        Me.cboSumDiv.TabIndex = 9
        '
        'frmAttendReg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1256, 666)
        Me.Controls.Add(Me.pnlOptionDetail1)
        Me.Name = "frmAttendReg"
        Me.Text = "근태관리"
        Me.Controls.SetChildIndex(Me.pnlStatus, 0)
        Me.Controls.SetChildIndex(Me.pnTopButton, 0)
        Me.Controls.SetChildIndex(Me.pnlSearch, 0)
        Me.Controls.SetChildIndex(Me.pnlContents, 0)
        Me.Controls.SetChildIndex(Me.pnlOptionDetail1, 0)
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.pnTopButton.ResumeLayout(False)
        Me.pnlContents.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOptionDetail1.ResumeLayout(False)
        Me.pnlOptionDetail1.PerformLayout()
        Me.rdoTax.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
