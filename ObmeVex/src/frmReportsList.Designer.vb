Partial Class frmReportsList
    Inherits ObmeVex.frm1MdiChildParentNew

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportsList))
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle68 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle69 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle70 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle71 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle72 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle74 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle75 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle78 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle80 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle81 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle82 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle83 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle84 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle85 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle86 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle87 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle88 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle89 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle90 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle91 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle92 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle93 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle94 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle95 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle96 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle97 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle98 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle99 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle100 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle101 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle102 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle103 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle104 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle105 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle106 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle107 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle108 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle109 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle110 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle111 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle112 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle113 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle114 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle115 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle116 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle117 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle118 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle119 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle120 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle121 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle122 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle123 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle124 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle125 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle126 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle127 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle128 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle129 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle130 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle131 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle132 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle133 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle134 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle135 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle136 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dtpSearchDoDate = New Quariza.PriviNixDateTermPicker
        Me.dgvList = New Quariza.VistaGrid
        Me.chADoDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAPriceSell = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAPriceBuy = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAPriceBuyRate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAStockPrice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAPriceBuyTot = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAPriceBuyTotRate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAPriceAttend = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAPriceAttendRate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAPriceAttendVat = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAPriceAttendVatRate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAPriceBuyB = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAPriceBuyBRate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAPriceABC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAPriceABCRate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAPriceEtc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAPriceEtcRate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAPriceShare = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAPriceShareRate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAPriceMargin = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAPriceMarginRate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chAPriceSum = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tpSell = New System.Windows.Forms.TabPage
        Me.dgvSell = New Quariza.VistaGrid
        Me.SellDoDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SellTimeDIvName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SellCompanyNickName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SellTargetName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SellGoodsCount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SellGoodsPriceShow = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SellGoodsPriceShowNon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SellGoodsPriceNon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SellGoodsTax = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SellGoodsPrice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SellDetailMemo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pnlSumA = New System.Windows.Forms.Panel
        Me.rdoSumA = New System.Windows.Forms.Panel
        Me.rdoSumA_E = New System.Windows.Forms.RadioButton
        Me.rdoSumA_D = New System.Windows.Forms.RadioButton
        Me.rdoSumA_C = New System.Windows.Forms.RadioButton
        Me.rdoSumA_B = New System.Windows.Forms.RadioButton
        Me.rdoSumA_A = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.tpObtainA = New System.Windows.Forms.TabPage
        Me.dgvGoods = New Quariza.VistaGrid
        Me.ReserveDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GoodsCompany = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GoodsName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GoodsStd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nation = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GoodsMemo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GoodsCount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UnitText = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GoodsPriceShow = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GoodsPriceShowNon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BGoodsPrice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BGoodsTax = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GoodsPriceTot = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DetailMemo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tpAttend = New System.Windows.Forms.TabPage
        Me.dgvAttend = New Quariza.VistaGrid
        Me.attDoDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attMemberName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attPayDivText = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attGoodsPriceShow = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attStartTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attEndTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attTimeTerm = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attTimeBasic = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attTimeBasicPrice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attTimeOT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attTimeOTPrice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attTimeEtc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attTimeEtcPrice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attTimeWeek = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attTimeWeekPrice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attTimeNight = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attTimeNightPrice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attGoodsPriceNon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attPriceEtc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attPriceCar = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attGoodsPrice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attPriceRate1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attPriceRate2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attPriceRate5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attPriceRate6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attPriceSum = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.attEtcMemo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pnlSumC = New System.Windows.Forms.Panel
        Me.rdoSumC = New System.Windows.Forms.Panel
        Me.rdoSumC_B = New System.Windows.Forms.RadioButton
        Me.rdoSumC_A = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.tpObtainB = New System.Windows.Forms.TabPage
        Me.dgvPay = New Quariza.VistaGrid
        Me.ContextMenuStrip5 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tpStock = New System.Windows.Forms.TabPage
        Me.dgvStock = New Quariza.VistaGrid
        Me.stockGoodsCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.stockGoodsCompany = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.stockGoodsName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.stockGoodsStd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.stockUnitText = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.stockGoodsCount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.stockGoodsPriceShow = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.stockGoodsPriceShowNon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.stockGoodsPriceNon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.stockGoodsTax = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.stockGoodsPrice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.stockEtcMemo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.stockNation = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.stockTaxDivText = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.stockExplain1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.stockGoodsMemo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.stockGoodsGroup = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.stockEditDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tpClose = New System.Windows.Forms.TabPage
        Me.dgvClose = New Quariza.VistaGrid
        Me.FSelectTF = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.FDoDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FCompanyNickName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FTimeDIvName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FGoodsCount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FGoodsPriceShow = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FGoodsTaxNonOut = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FGoodsTaxOut = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FGoodsPriceOut = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FEtcMemo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FDetailMemo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FSendTF = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FRegDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FMemberIdx = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FTimeDivIdx = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FStoreIdx = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FOutputDateIdx = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FOutputIdx = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FOutputDetailIdx = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FTaxDateIdx = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FTaxIdx = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStrip6 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pnlSumF = New System.Windows.Forms.Panel
        Me.btnDeleteF = New Quariza.PriviNixButtonTop
        Me.rdoSumF_D = New System.Windows.Forms.RadioButton
        Me.rdoSumF = New System.Windows.Forms.Panel
        Me.rdoSumF_E = New System.Windows.Forms.RadioButton
        Me.rdoSumF_C = New System.Windows.Forms.RadioButton
        Me.rdoSumF_B = New System.Windows.Forms.RadioButton
        Me.rdoSumF_A = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.pnlOptionDetail1 = New Quariza.VistaFlatPanel
        Me.VistaBox5 = New Quariza.VistaBox
        Me.VistaBox3 = New Quariza.VistaBox
        Me.VistaBox2 = New Quariza.VistaBox
        Me.VistaBox1 = New Quariza.VistaBox
        Me.VistaBox4 = New Quariza.VistaBox
        Me.txtCompanyPayRate = New Quariza.VistaBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.rdoTax = New System.Windows.Forms.Panel
        Me.rdoTax_False = New System.Windows.Forms.RadioButton
        Me.rdoTax_True = New System.Windows.Forms.RadioButton
        Me.txtPriceShareRate = New Quariza.VistaBox
        Me.txtPriceEtcRate = New Quariza.VistaBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnOption1 = New Quariza.PriviNixButtonTop
        Me.btnDefaultPriceInput = New Quariza.PriviNixButtonTop
        Me.BDoDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PayCompany = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AccountName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bDetailMemo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TypeText = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ReceiptDivText = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GoodsPrice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GoodsPriceNon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GoodsTax = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlStatus.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.pnTopButton.SuspendLayout()
        Me.pnlContents.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tpSell.SuspendLayout()
        CType(Me.dgvSell, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSumA.SuspendLayout()
        Me.rdoSumA.SuspendLayout()
        Me.tpObtainA.SuspendLayout()
        CType(Me.dgvGoods, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpAttend.SuspendLayout()
        CType(Me.dgvAttend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSumC.SuspendLayout()
        Me.rdoSumC.SuspendLayout()
        Me.tpObtainB.SuspendLayout()
        CType(Me.dgvPay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpStock.SuspendLayout()
        CType(Me.dgvStock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpClose.SuspendLayout()
        CType(Me.dgvClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSumF.SuspendLayout()
        Me.rdoSumF.SuspendLayout()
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
        Me.pnlSearch.Controls.Add(Me.dtpSearchDoDate)
        Me.pnlSearch.Controls.SetChildIndex(Me.txtKeyword, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.dtpSearchDoDate, 0)
        '
        'txtKeyword
        '
        Me.txtKeyword.Location = New System.Drawing.Point(256, 8)
        Me.txtKeyword.Visible = False
        '
        'pnlContents
        '
        Me.pnlContents.Controls.Add(Me.TabControl1)
        Me.pnlContents.Controls.Add(Me.Splitter1)
        Me.pnlContents.Controls.Add(Me.dgvList)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnDefaultPriceInput)
        Me.Panel1.Controls.Add(Me.btnOption1)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentPrint, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentClose, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentRefresh, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentExcel, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentInit, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentSave, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnParentDelete, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnOption1, 0)
        Me.Panel1.Controls.SetChildIndex(Me.btnDefaultPriceInput, 0)
        '
        'btnParentClose
        '
        Me.btnParentClose.Location = New System.Drawing.Point(496, 8)
        '
        'btnParentPrint
        '
        Me.btnParentPrint.Location = New System.Drawing.Point(320, 8)
        '
        'btnParentExcel
        '
        Me.btnParentExcel.Location = New System.Drawing.Point(408, 8)
        '
        'btnParentInit
        '
        Me.btnParentInit.Location = New System.Drawing.Point(744, 8)
        Me.btnParentInit.Visible = False
        '
        'btnParentDelete
        '
        Me.btnParentDelete.Location = New System.Drawing.Point(920, 8)
        Me.btnParentDelete.Visible = False
        '
        'btnParentSave
        '
        Me.btnParentSave.Location = New System.Drawing.Point(224, 8)
        Me.btnParentSave.Size = New System.Drawing.Size(88, 32)
        Me.btnParentSave.Text = "마감입력"
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(384, 8)
        Me.btnSearch.Visible = False
        '
        'dtpSearchDoDate
        '
        Me.dtpSearchDoDate.BackColor = System.Drawing.Color.Transparent
        Me.dtpSearchDoDate.fnSetCalendarEnentEnabled = False
        Me.dtpSearchDoDate.fnSetCustomFormat = "yyyy-MM-dd"
        Me.dtpSearchDoDate.fnSetCustomFormatUseTF = False
        Me.dtpSearchDoDate.fnSetEnterToTabTF = False
        Me.dtpSearchDoDate.fnSetMaxTerm = 36
        Me.dtpSearchDoDate.fnSetPreNextTerm = Quariza.PriviNixDateTermPicker.PreNextTermDiv.MonthlyMiddleMonth
        Me.dtpSearchDoDate.fnSetViewDefaultTerm = True
        Me.dtpSearchDoDate.fnSetViewTermEnabled = True
        Me.dtpSearchDoDate.Location = New System.Drawing.Point(8, 8)
        Me.dtpSearchDoDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpSearchDoDate.Name = "dtpSearchDoDate"
        Me.dtpSearchDoDate.Size = New System.Drawing.Size(240, 21)
        Me.dtpSearchDoDate.TabIndex = 9
        '
        'dgvList
        '
        Me.dgvList.AllowDrop = True
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.AllowUserToOrderColumns = True
        Me.dgvList.AllowUserToResizeRows = False
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.White
        Me.dgvList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle32
        Me.dgvList.BackgroundColor = System.Drawing.Color.White
        Me.dgvList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle33.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.dgvList.ColumnHeadersHeight = 24
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.chADoDate, Me.chAPriceSell, Me.chAPriceBuy, Me.chAPriceBuyRate, Me.chAStockPrice, Me.chAPriceBuyTot, Me.chAPriceBuyTotRate, Me.chAPriceAttend, Me.chAPriceAttendRate, Me.chAPriceAttendVat, Me.chAPriceAttendVatRate, Me.chAPriceBuyB, Me.chAPriceBuyBRate, Me.chAPriceABC, Me.chAPriceABCRate, Me.chAPriceEtc, Me.chAPriceEtcRate, Me.chAPriceShare, Me.chAPriceShareRate, Me.chAPriceMargin, Me.chAPriceMarginRate, Me.chAPriceSum})
        Me.dgvList.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle34.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvList.DefaultCellStyle = DataGridViewCellStyle34
        Me.dgvList.Dock = System.Windows.Forms.DockStyle.Left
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
        Me.dgvList.MultiSelect = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle35.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvList.RowHeadersDefaultCellStyle = DataGridViewCellStyle35
        Me.dgvList.RowHeadersVisible = False
        Me.dgvList.RowHeadersWidth = 50
        Me.dgvList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvList.RowTemplate.Height = 23
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvList.ShowCellErrors = False
        Me.dgvList.ShowCellToolTips = False
        Me.dgvList.ShowEditingIcon = False
        Me.dgvList.ShowRowErrors = False
        Me.dgvList.Size = New System.Drawing.Size(600, 536)
        Me.dgvList.TabIndex = 3
        '
        'chADoDate
        '
        Me.chADoDate.DataPropertyName = "DoDate"
        Me.chADoDate.HeaderText = "일자"
        Me.chADoDate.Name = "chADoDate"
        Me.chADoDate.ReadOnly = True
        Me.chADoDate.Width = 90
        '
        'chAPriceSell
        '
        Me.chAPriceSell.DataPropertyName = "PriceSell"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chAPriceSell.DefaultCellStyle = DataGridViewCellStyle36
        Me.chAPriceSell.HeaderText = "매출액"
        Me.chAPriceSell.Name = "chAPriceSell"
        Me.chAPriceSell.ReadOnly = True
        Me.chAPriceSell.Width = 80
        '
        'chAPriceBuy
        '
        Me.chAPriceBuy.DataPropertyName = "PriceBuy"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chAPriceBuy.DefaultCellStyle = DataGridViewCellStyle37
        Me.chAPriceBuy.HeaderText = "재료비"
        Me.chAPriceBuy.Name = "chAPriceBuy"
        Me.chAPriceBuy.ReadOnly = True
        Me.chAPriceBuy.Width = 80
        '
        'chAPriceBuyRate
        '
        Me.chAPriceBuyRate.DataPropertyName = "PriceBuyRate"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chAPriceBuyRate.DefaultCellStyle = DataGridViewCellStyle38
        Me.chAPriceBuyRate.HeaderText = "재료(%)"
        Me.chAPriceBuyRate.Name = "chAPriceBuyRate"
        Me.chAPriceBuyRate.ReadOnly = True
        Me.chAPriceBuyRate.Width = 60
        '
        'chAStockPrice
        '
        Me.chAStockPrice.DataPropertyName = "StockPrice"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chAStockPrice.DefaultCellStyle = DataGridViewCellStyle39
        Me.chAStockPrice.HeaderText = "재고"
        Me.chAStockPrice.Name = "chAStockPrice"
        Me.chAStockPrice.Width = 80
        '
        'chAPriceBuyTot
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chAPriceBuyTot.DefaultCellStyle = DataGridViewCellStyle40
        Me.chAPriceBuyTot.HeaderText = "재료합계"
        Me.chAPriceBuyTot.Name = "chAPriceBuyTot"
        Me.chAPriceBuyTot.Width = 90
        '
        'chAPriceBuyTotRate
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chAPriceBuyTotRate.DefaultCellStyle = DataGridViewCellStyle41
        Me.chAPriceBuyTotRate.HeaderText = "제료합계(%)"
        Me.chAPriceBuyTotRate.Name = "chAPriceBuyTotRate"
        Me.chAPriceBuyTotRate.Width = 90
        '
        'chAPriceAttend
        '
        Me.chAPriceAttend.DataPropertyName = "PriceAttend"
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chAPriceAttend.DefaultCellStyle = DataGridViewCellStyle42
        Me.chAPriceAttend.HeaderText = "노무비"
        Me.chAPriceAttend.Name = "chAPriceAttend"
        Me.chAPriceAttend.ReadOnly = True
        Me.chAPriceAttend.Width = 80
        '
        'chAPriceAttendRate
        '
        Me.chAPriceAttendRate.DataPropertyName = "PriceAttendRate"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chAPriceAttendRate.DefaultCellStyle = DataGridViewCellStyle43
        Me.chAPriceAttendRate.HeaderText = "노무(%)"
        Me.chAPriceAttendRate.Name = "chAPriceAttendRate"
        Me.chAPriceAttendRate.ReadOnly = True
        Me.chAPriceAttendRate.Width = 60
        '
        'chAPriceAttendVat
        '
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chAPriceAttendVat.DefaultCellStyle = DataGridViewCellStyle44
        Me.chAPriceAttendVat.HeaderText = "노무비포함"
        Me.chAPriceAttendVat.Name = "chAPriceAttendVat"
        Me.chAPriceAttendVat.Width = 90
        '
        'chAPriceAttendVatRate
        '
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chAPriceAttendVatRate.DefaultCellStyle = DataGridViewCellStyle45
        Me.chAPriceAttendVatRate.HeaderText = "노무비포함(%)"
        Me.chAPriceAttendVatRate.Name = "chAPriceAttendVatRate"
        Me.chAPriceAttendVatRate.Width = 90
        '
        'chAPriceBuyB
        '
        Me.chAPriceBuyB.DataPropertyName = "PriceBuyB"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle46.NullValue = Nothing
        Me.chAPriceBuyB.DefaultCellStyle = DataGridViewCellStyle46
        Me.chAPriceBuyB.HeaderText = "경비"
        Me.chAPriceBuyB.Name = "chAPriceBuyB"
        Me.chAPriceBuyB.Width = 80
        '
        'chAPriceBuyBRate
        '
        Me.chAPriceBuyBRate.DataPropertyName = "PriceBuyBRate"
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chAPriceBuyBRate.DefaultCellStyle = DataGridViewCellStyle47
        Me.chAPriceBuyBRate.HeaderText = "경비(%)"
        Me.chAPriceBuyBRate.Name = "chAPriceBuyBRate"
        Me.chAPriceBuyBRate.ReadOnly = True
        Me.chAPriceBuyBRate.Width = 60
        '
        'chAPriceABC
        '
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chAPriceABC.DefaultCellStyle = DataGridViewCellStyle48
        Me.chAPriceABC.HeaderText = "제조비"
        Me.chAPriceABC.Name = "chAPriceABC"
        Me.chAPriceABC.ReadOnly = True
        '
        'chAPriceABCRate
        '
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chAPriceABCRate.DefaultCellStyle = DataGridViewCellStyle49
        Me.chAPriceABCRate.HeaderText = "제조비(%)"
        Me.chAPriceABCRate.Name = "chAPriceABCRate"
        Me.chAPriceABCRate.ReadOnly = True
        '
        'chAPriceEtc
        '
        Me.chAPriceEtc.DataPropertyName = "PriceEtc"
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chAPriceEtc.DefaultCellStyle = DataGridViewCellStyle50
        Me.chAPriceEtc.HeaderText = "판관비"
        Me.chAPriceEtc.Name = "chAPriceEtc"
        Me.chAPriceEtc.Width = 80
        '
        'chAPriceEtcRate
        '
        Me.chAPriceEtcRate.DataPropertyName = "PriceEtcRate"
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chAPriceEtcRate.DefaultCellStyle = DataGridViewCellStyle51
        Me.chAPriceEtcRate.HeaderText = "판관(%)"
        Me.chAPriceEtcRate.Name = "chAPriceEtcRate"
        Me.chAPriceEtcRate.ReadOnly = True
        Me.chAPriceEtcRate.Width = 60
        '
        'chAPriceShare
        '
        Me.chAPriceShare.DataPropertyName = "PriceShare"
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chAPriceShare.DefaultCellStyle = DataGridViewCellStyle52
        Me.chAPriceShare.HeaderText = "공통비"
        Me.chAPriceShare.Name = "chAPriceShare"
        Me.chAPriceShare.ReadOnly = True
        Me.chAPriceShare.Width = 80
        '
        'chAPriceShareRate
        '
        Me.chAPriceShareRate.DataPropertyName = "PriceShareRate"
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chAPriceShareRate.DefaultCellStyle = DataGridViewCellStyle53
        Me.chAPriceShareRate.HeaderText = "공통(%)"
        Me.chAPriceShareRate.Name = "chAPriceShareRate"
        Me.chAPriceShareRate.ReadOnly = True
        Me.chAPriceShareRate.Width = 60
        '
        'chAPriceMargin
        '
        Me.chAPriceMargin.DataPropertyName = "PriceMargin"
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chAPriceMargin.DefaultCellStyle = DataGridViewCellStyle54
        Me.chAPriceMargin.HeaderText = "이익"
        Me.chAPriceMargin.Name = "chAPriceMargin"
        Me.chAPriceMargin.ReadOnly = True
        Me.chAPriceMargin.Width = 80
        '
        'chAPriceMarginRate
        '
        Me.chAPriceMarginRate.DataPropertyName = "PriceMarginRate"
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chAPriceMarginRate.DefaultCellStyle = DataGridViewCellStyle55
        Me.chAPriceMarginRate.HeaderText = "이익(%)"
        Me.chAPriceMarginRate.Name = "chAPriceMarginRate"
        Me.chAPriceMarginRate.ReadOnly = True
        Me.chAPriceMarginRate.Width = 60
        '
        'chAPriceSum
        '
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.chAPriceSum.DefaultCellStyle = DataGridViewCellStyle56
        Me.chAPriceSum.HeaderText = "잔액"
        Me.chAPriceSum.Name = "chAPriceSum"
        Me.chAPriceSum.ReadOnly = True
        Me.chAPriceSum.Width = 80
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(123, 26)
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.White
        Me.Splitter1.Location = New System.Drawing.Point(600, 0)
        Me.Splitter1.MinExtra = 0
        Me.Splitter1.MinSize = 0
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 536)
        Me.Splitter1.TabIndex = 16
        Me.Splitter1.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpSell)
        Me.TabControl1.Controls.Add(Me.tpObtainA)
        Me.TabControl1.Controls.Add(Me.tpAttend)
        Me.TabControl1.Controls.Add(Me.tpObtainB)
        Me.TabControl1.Controls.Add(Me.tpStock)
        Me.TabControl1.Controls.Add(Me.tpClose)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(608, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(632, 536)
        Me.TabControl1.TabIndex = 17
        '
        'tpSell
        '
        Me.tpSell.Controls.Add(Me.dgvSell)
        Me.tpSell.Controls.Add(Me.pnlSumA)
        Me.tpSell.Location = New System.Drawing.Point(4, 22)
        Me.tpSell.Margin = New System.Windows.Forms.Padding(0)
        Me.tpSell.Name = "tpSell"
        Me.tpSell.Size = New System.Drawing.Size(624, 510)
        Me.tpSell.TabIndex = 0
        Me.tpSell.Text = "매출"
        Me.tpSell.UseVisualStyleBackColor = True
        '
        'dgvSell
        '
        Me.dgvSell.AllowDrop = True
        Me.dgvSell.AllowUserToAddRows = False
        Me.dgvSell.AllowUserToDeleteRows = False
        Me.dgvSell.AllowUserToOrderColumns = True
        Me.dgvSell.AllowUserToResizeRows = False
        DataGridViewCellStyle57.BackColor = System.Drawing.Color.White
        Me.dgvSell.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle57
        Me.dgvSell.BackgroundColor = System.Drawing.Color.White
        Me.dgvSell.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvSell.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle58.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle58.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle58.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle58.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSell.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle58
        Me.dgvSell.ColumnHeadersHeight = 24
        Me.dgvSell.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSell.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SellDoDate, Me.SellTimeDIvName, Me.SellCompanyNickName, Me.SellTargetName, Me.SellGoodsCount, Me.SellGoodsPriceShow, Me.SellGoodsPriceShowNon, Me.SellGoodsPriceNon, Me.SellGoodsTax, Me.SellGoodsPrice, Me.SellDetailMemo})
        Me.dgvSell.ContextMenuStrip = Me.ContextMenuStrip2
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle59.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle59.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle59.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle59.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle59.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle59.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSell.DefaultCellStyle = DataGridViewCellStyle59
        Me.dgvSell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSell.fnCurrentListItemKey = ""
        Me.dgvSell.fnDataUpdateTF = False
        Me.dgvSell.fnFullRowSelectTF = True
        Me.dgvSell.fnSelectedIndex = -1
        Me.dgvSell.fnSetColumnSizeSaveTF = True
        Me.dgvSell.fnSetColumnSizeSaveXMLTF = False
        Me.dgvSell.fnSetEnterToTabTF = False
        Me.dgvSell.fnSetHearderCombineTF = False
        Me.dgvSell.fnSetShowRowNumber = False
        Me.dgvSell.fnUseFilterTF = False
        Me.dgvSell.fnUseFinderTF = True
        Me.dgvSell.fnUseHideTF = False
        Me.dgvSell.fnUseTopRowTF = False
        Me.dgvSell.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvSell.Location = New System.Drawing.Point(0, 37)
        Me.dgvSell.MultiSelect = False
        Me.dgvSell.Name = "dgvSell"
        Me.dgvSell.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle60.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle60.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle60.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle60.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle60.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle60.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSell.RowHeadersDefaultCellStyle = DataGridViewCellStyle60
        Me.dgvSell.RowHeadersVisible = False
        Me.dgvSell.RowHeadersWidth = 50
        Me.dgvSell.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSell.RowTemplate.Height = 23
        Me.dgvSell.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvSell.ShowCellErrors = False
        Me.dgvSell.ShowCellToolTips = False
        Me.dgvSell.ShowEditingIcon = False
        Me.dgvSell.ShowRowErrors = False
        Me.dgvSell.Size = New System.Drawing.Size(624, 473)
        Me.dgvSell.TabIndex = 2
        '
        'SellDoDate
        '
        Me.SellDoDate.DataPropertyName = "DoDate"
        Me.SellDoDate.HeaderText = "일자"
        Me.SellDoDate.Name = "SellDoDate"
        Me.SellDoDate.ReadOnly = True
        '
        'SellTimeDIvName
        '
        Me.SellTimeDIvName.DataPropertyName = "TimeDIvName"
        Me.SellTimeDIvName.HeaderText = "급식종류"
        Me.SellTimeDIvName.Name = "SellTimeDIvName"
        Me.SellTimeDIvName.ReadOnly = True
        '
        'SellCompanyNickName
        '
        Me.SellCompanyNickName.DataPropertyName = "CompanyNickName"
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SellCompanyNickName.DefaultCellStyle = DataGridViewCellStyle61
        Me.SellCompanyNickName.HeaderText = "거래처"
        Me.SellCompanyNickName.Name = "SellCompanyNickName"
        Me.SellCompanyNickName.ReadOnly = True
        Me.SellCompanyNickName.Width = 200
        '
        'SellTargetName
        '
        Me.SellTargetName.DataPropertyName = "TargetName"
        Me.SellTargetName.HeaderText = "급식대상"
        Me.SellTargetName.Name = "SellTargetName"
        Me.SellTargetName.ReadOnly = True
        '
        'SellGoodsCount
        '
        Me.SellGoodsCount.DataPropertyName = "GoodsCount"
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle62.NullValue = Nothing
        Me.SellGoodsCount.DefaultCellStyle = DataGridViewCellStyle62
        Me.SellGoodsCount.HeaderText = "수량"
        Me.SellGoodsCount.Name = "SellGoodsCount"
        Me.SellGoodsCount.Width = 50
        '
        'SellGoodsPriceShow
        '
        Me.SellGoodsPriceShow.DataPropertyName = "GoodsPriceShow"
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle63.NullValue = Nothing
        Me.SellGoodsPriceShow.DefaultCellStyle = DataGridViewCellStyle63
        Me.SellGoodsPriceShow.HeaderText = "단가"
        Me.SellGoodsPriceShow.Name = "SellGoodsPriceShow"
        Me.SellGoodsPriceShow.Width = 80
        '
        'SellGoodsPriceShowNon
        '
        Me.SellGoodsPriceShowNon.DataPropertyName = "GoodsPriceShowNon"
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SellGoodsPriceShowNon.DefaultCellStyle = DataGridViewCellStyle64
        Me.SellGoodsPriceShowNon.HeaderText = "미포함단가"
        Me.SellGoodsPriceShowNon.Name = "SellGoodsPriceShowNon"
        Me.SellGoodsPriceShowNon.ReadOnly = True
        Me.SellGoodsPriceShowNon.Visible = False
        Me.SellGoodsPriceShowNon.Width = 80
        '
        'SellGoodsPriceNon
        '
        Me.SellGoodsPriceNon.DataPropertyName = "GoodsPriceNon"
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SellGoodsPriceNon.DefaultCellStyle = DataGridViewCellStyle65
        Me.SellGoodsPriceNon.HeaderText = "공급금액"
        Me.SellGoodsPriceNon.Name = "SellGoodsPriceNon"
        Me.SellGoodsPriceNon.ReadOnly = True
        Me.SellGoodsPriceNon.Width = 70
        '
        'SellGoodsTax
        '
        Me.SellGoodsTax.DataPropertyName = "GoodsTax"
        DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SellGoodsTax.DefaultCellStyle = DataGridViewCellStyle66
        Me.SellGoodsTax.HeaderText = "부가세"
        Me.SellGoodsTax.Name = "SellGoodsTax"
        Me.SellGoodsTax.ReadOnly = True
        Me.SellGoodsTax.Width = 60
        '
        'SellGoodsPrice
        '
        Me.SellGoodsPrice.DataPropertyName = "GoodsPrice"
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle67.NullValue = Nothing
        Me.SellGoodsPrice.DefaultCellStyle = DataGridViewCellStyle67
        Me.SellGoodsPrice.HeaderText = "합계금액"
        Me.SellGoodsPrice.Name = "SellGoodsPrice"
        Me.SellGoodsPrice.ReadOnly = True
        Me.SellGoodsPrice.Width = 90
        '
        'SellDetailMemo
        '
        Me.SellDetailMemo.DataPropertyName = "DetailMemo"
        DataGridViewCellStyle68.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SellDetailMemo.DefaultCellStyle = DataGridViewCellStyle68
        Me.SellDetailMemo.HeaderText = "비고"
        Me.SellDetailMemo.Name = "SellDetailMemo"
        Me.SellDetailMemo.Width = 120
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(123, 26)
        '
        'pnlSumA
        '
        Me.pnlSumA.Controls.Add(Me.rdoSumA)
        Me.pnlSumA.Controls.Add(Me.Label5)
        Me.pnlSumA.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSumA.Location = New System.Drawing.Point(0, 0)
        Me.pnlSumA.Name = "pnlSumA"
        Me.pnlSumA.Size = New System.Drawing.Size(624, 37)
        Me.pnlSumA.TabIndex = 3
        '
        'rdoSumA
        '
        Me.rdoSumA.Controls.Add(Me.rdoSumA_E)
        Me.rdoSumA.Controls.Add(Me.rdoSumA_D)
        Me.rdoSumA.Controls.Add(Me.rdoSumA_C)
        Me.rdoSumA.Controls.Add(Me.rdoSumA_B)
        Me.rdoSumA.Controls.Add(Me.rdoSumA_A)
        Me.rdoSumA.Location = New System.Drawing.Point(80, 8)
        Me.rdoSumA.Name = "rdoSumA"
        Me.rdoSumA.Size = New System.Drawing.Size(392, 21)
        Me.rdoSumA.TabIndex = 3
        '
        'rdoSumA_E
        '
        Me.rdoSumA_E.Location = New System.Drawing.Point(304, 0)
        Me.rdoSumA_E.Name = "rdoSumA_E"
        Me.rdoSumA_E.Size = New System.Drawing.Size(72, 21)
        Me.rdoSumA_E.TabIndex = 0
        Me.rdoSumA_E.Text = "없음"
        Me.rdoSumA_E.UseVisualStyleBackColor = True
        '
        'rdoSumA_D
        '
        Me.rdoSumA_D.Location = New System.Drawing.Point(224, 0)
        Me.rdoSumA_D.Name = "rdoSumA_D"
        Me.rdoSumA_D.Size = New System.Drawing.Size(72, 21)
        Me.rdoSumA_D.TabIndex = 0
        Me.rdoSumA_D.Text = "급식대상"
        Me.rdoSumA_D.UseVisualStyleBackColor = True
        '
        'rdoSumA_C
        '
        Me.rdoSumA_C.Location = New System.Drawing.Point(144, 0)
        Me.rdoSumA_C.Name = "rdoSumA_C"
        Me.rdoSumA_C.Size = New System.Drawing.Size(72, 21)
        Me.rdoSumA_C.TabIndex = 0
        Me.rdoSumA_C.Text = "거래처"
        Me.rdoSumA_C.UseVisualStyleBackColor = True
        '
        'rdoSumA_B
        '
        Me.rdoSumA_B.Location = New System.Drawing.Point(64, 0)
        Me.rdoSumA_B.Name = "rdoSumA_B"
        Me.rdoSumA_B.Size = New System.Drawing.Size(72, 21)
        Me.rdoSumA_B.TabIndex = 0
        Me.rdoSumA_B.Text = "급식종류"
        Me.rdoSumA_B.UseVisualStyleBackColor = True
        '
        'rdoSumA_A
        '
        Me.rdoSumA_A.Checked = True
        Me.rdoSumA_A.Location = New System.Drawing.Point(8, 0)
        Me.rdoSumA_A.Name = "rdoSumA_A"
        Me.rdoSumA_A.Size = New System.Drawing.Size(56, 21)
        Me.rdoSumA_A.TabIndex = 0
        Me.rdoSumA_A.TabStop = True
        Me.rdoSumA_A.Text = "일자"
        Me.rdoSumA_A.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 21)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "부분합"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tpObtainA
        '
        Me.tpObtainA.Controls.Add(Me.dgvGoods)
        Me.tpObtainA.Location = New System.Drawing.Point(4, 22)
        Me.tpObtainA.Name = "tpObtainA"
        Me.tpObtainA.Size = New System.Drawing.Size(624, 510)
        Me.tpObtainA.TabIndex = 2
        Me.tpObtainA.Text = "재료비"
        Me.tpObtainA.UseVisualStyleBackColor = True
        '
        'dgvGoods
        '
        Me.dgvGoods.AllowDrop = True
        Me.dgvGoods.AllowUserToAddRows = False
        Me.dgvGoods.AllowUserToDeleteRows = False
        Me.dgvGoods.AllowUserToOrderColumns = True
        Me.dgvGoods.AllowUserToResizeRows = False
        DataGridViewCellStyle69.BackColor = System.Drawing.Color.White
        Me.dgvGoods.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle69
        Me.dgvGoods.BackgroundColor = System.Drawing.Color.White
        Me.dgvGoods.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvGoods.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle70.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle70.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle70.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle70.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle70.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle70.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle70.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGoods.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle70
        Me.dgvGoods.ColumnHeadersHeight = 24
        Me.dgvGoods.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvGoods.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ReserveDate, Me.GoodsCompany, Me.GoodsName, Me.GoodsStd, Me.Nation, Me.GoodsMemo, Me.GoodsCount, Me.UnitText, Me.GoodsPriceShow, Me.GoodsPriceShowNon, Me.BGoodsPrice, Me.BGoodsTax, Me.GoodsPriceTot, Me.DetailMemo})
        Me.dgvGoods.ContextMenuStrip = Me.ContextMenuStrip3
        DataGridViewCellStyle71.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle71.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle71.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle71.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle71.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle71.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle71.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGoods.DefaultCellStyle = DataGridViewCellStyle71
        Me.dgvGoods.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGoods.fnCurrentListItemKey = ""
        Me.dgvGoods.fnDataUpdateTF = False
        Me.dgvGoods.fnFullRowSelectTF = True
        Me.dgvGoods.fnSelectedIndex = -1
        Me.dgvGoods.fnSetColumnSizeSaveTF = True
        Me.dgvGoods.fnSetColumnSizeSaveXMLTF = False
        Me.dgvGoods.fnSetEnterToTabTF = False
        Me.dgvGoods.fnSetHearderCombineTF = False
        Me.dgvGoods.fnSetShowRowNumber = False
        Me.dgvGoods.fnUseFilterTF = False
        Me.dgvGoods.fnUseFinderTF = True
        Me.dgvGoods.fnUseHideTF = False
        Me.dgvGoods.fnUseTopRowTF = False
        Me.dgvGoods.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvGoods.Location = New System.Drawing.Point(0, 0)
        Me.dgvGoods.MultiSelect = False
        Me.dgvGoods.Name = "dgvGoods"
        Me.dgvGoods.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle72.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle72.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle72.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle72.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle72.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle72.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle72.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGoods.RowHeadersDefaultCellStyle = DataGridViewCellStyle72
        Me.dgvGoods.RowHeadersVisible = False
        Me.dgvGoods.RowHeadersWidth = 30
        Me.dgvGoods.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvGoods.RowTemplate.Height = 23
        Me.dgvGoods.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvGoods.ShowCellErrors = False
        Me.dgvGoods.ShowEditingIcon = False
        Me.dgvGoods.ShowRowErrors = False
        Me.dgvGoods.Size = New System.Drawing.Size(624, 510)
        Me.dgvGoods.TabIndex = 15
        '
        'ReserveDate
        '
        Me.ReserveDate.DataPropertyName = "ReserveDate"
        Me.ReserveDate.HeaderText = "일자"
        Me.ReserveDate.Name = "ReserveDate"
        Me.ReserveDate.ReadOnly = True
        '
        'GoodsCompany
        '
        Me.GoodsCompany.DataPropertyName = "GoodsCompany"
        DataGridViewCellStyle73.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsCompany.DefaultCellStyle = DataGridViewCellStyle73
        Me.GoodsCompany.HeaderText = "제조사"
        Me.GoodsCompany.Name = "GoodsCompany"
        Me.GoodsCompany.ReadOnly = True
        '
        'GoodsName
        '
        Me.GoodsName.DataPropertyName = "GoodsName"
        DataGridViewCellStyle74.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsName.DefaultCellStyle = DataGridViewCellStyle74
        Me.GoodsName.HeaderText = "상품명"
        Me.GoodsName.Name = "GoodsName"
        Me.GoodsName.ReadOnly = True
        Me.GoodsName.Width = 150
        '
        'GoodsStd
        '
        Me.GoodsStd.DataPropertyName = "GoodsStd"
        DataGridViewCellStyle75.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsStd.DefaultCellStyle = DataGridViewCellStyle75
        Me.GoodsStd.HeaderText = "규격"
        Me.GoodsStd.Name = "GoodsStd"
        Me.GoodsStd.ReadOnly = True
        Me.GoodsStd.Width = 80
        '
        'Nation
        '
        Me.Nation.DataPropertyName = "Nation"
        DataGridViewCellStyle76.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Nation.DefaultCellStyle = DataGridViewCellStyle76
        Me.Nation.HeaderText = "원산지"
        Me.Nation.Name = "Nation"
        Me.Nation.ReadOnly = True
        Me.Nation.Width = 60
        '
        'GoodsMemo
        '
        Me.GoodsMemo.DataPropertyName = "GoodsMemo"
        DataGridViewCellStyle77.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoodsMemo.DefaultCellStyle = DataGridViewCellStyle77
        Me.GoodsMemo.HeaderText = "상태"
        Me.GoodsMemo.Name = "GoodsMemo"
        Me.GoodsMemo.ReadOnly = True
        Me.GoodsMemo.Width = 60
        '
        'GoodsCount
        '
        Me.GoodsCount.DataPropertyName = "GoodsCount"
        DataGridViewCellStyle78.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle78.Format = "N2"
        DataGridViewCellStyle78.NullValue = Nothing
        Me.GoodsCount.DefaultCellStyle = DataGridViewCellStyle78
        Me.GoodsCount.HeaderText = "수량"
        Me.GoodsCount.Name = "GoodsCount"
        Me.GoodsCount.ReadOnly = True
        Me.GoodsCount.Width = 60
        '
        'UnitText
        '
        Me.UnitText.DataPropertyName = "UnitText"
        DataGridViewCellStyle79.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.UnitText.DefaultCellStyle = DataGridViewCellStyle79
        Me.UnitText.HeaderText = "단위"
        Me.UnitText.Name = "UnitText"
        Me.UnitText.ReadOnly = True
        Me.UnitText.Width = 60
        '
        'GoodsPriceShow
        '
        Me.GoodsPriceShow.DataPropertyName = "GoodsPriceShow"
        DataGridViewCellStyle80.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle80.Format = "N0"
        DataGridViewCellStyle80.NullValue = Nothing
        Me.GoodsPriceShow.DefaultCellStyle = DataGridViewCellStyle80
        Me.GoodsPriceShow.HeaderText = "단가"
        Me.GoodsPriceShow.Name = "GoodsPriceShow"
        Me.GoodsPriceShow.ReadOnly = True
        Me.GoodsPriceShow.Width = 60
        '
        'GoodsPriceShowNon
        '
        Me.GoodsPriceShowNon.DataPropertyName = "GoodsPriceShowNon"
        DataGridViewCellStyle81.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPriceShowNon.DefaultCellStyle = DataGridViewCellStyle81
        Me.GoodsPriceShowNon.HeaderText = "미포함단가"
        Me.GoodsPriceShowNon.Name = "GoodsPriceShowNon"
        Me.GoodsPriceShowNon.ReadOnly = True
        Me.GoodsPriceShowNon.Visible = False
        Me.GoodsPriceShowNon.Width = 60
        '
        'BGoodsPrice
        '
        Me.BGoodsPrice.DataPropertyName = "GoodsPrice"
        DataGridViewCellStyle82.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.BGoodsPrice.DefaultCellStyle = DataGridViewCellStyle82
        Me.BGoodsPrice.HeaderText = "공급금액"
        Me.BGoodsPrice.Name = "BGoodsPrice"
        Me.BGoodsPrice.ReadOnly = True
        Me.BGoodsPrice.Width = 60
        '
        'BGoodsTax
        '
        Me.BGoodsTax.DataPropertyName = "GoodsTax"
        DataGridViewCellStyle83.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.BGoodsTax.DefaultCellStyle = DataGridViewCellStyle83
        Me.BGoodsTax.HeaderText = "부가세"
        Me.BGoodsTax.Name = "BGoodsTax"
        Me.BGoodsTax.ReadOnly = True
        Me.BGoodsTax.Width = 60
        '
        'GoodsPriceTot
        '
        Me.GoodsPriceTot.DataPropertyName = "GoodsPriceTot"
        DataGridViewCellStyle84.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle84.Format = "N0"
        DataGridViewCellStyle84.NullValue = Nothing
        Me.GoodsPriceTot.DefaultCellStyle = DataGridViewCellStyle84
        Me.GoodsPriceTot.HeaderText = "합계금액"
        Me.GoodsPriceTot.Name = "GoodsPriceTot"
        Me.GoodsPriceTot.ReadOnly = True
        '
        'DetailMemo
        '
        Me.DetailMemo.DataPropertyName = "DetailMemo"
        Me.DetailMemo.HeaderText = "비고"
        Me.DetailMemo.Name = "DetailMemo"
        Me.DetailMemo.ReadOnly = True
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(123, 26)
        '
        'tpAttend
        '
        Me.tpAttend.Controls.Add(Me.dgvAttend)
        Me.tpAttend.Controls.Add(Me.pnlSumC)
        Me.tpAttend.Location = New System.Drawing.Point(4, 22)
        Me.tpAttend.Name = "tpAttend"
        Me.tpAttend.Size = New System.Drawing.Size(624, 510)
        Me.tpAttend.TabIndex = 1
        Me.tpAttend.Text = "노무비"
        Me.tpAttend.UseVisualStyleBackColor = True
        '
        'dgvAttend
        '
        Me.dgvAttend.AllowDrop = True
        Me.dgvAttend.AllowUserToAddRows = False
        Me.dgvAttend.AllowUserToDeleteRows = False
        Me.dgvAttend.AllowUserToOrderColumns = True
        Me.dgvAttend.AllowUserToResizeRows = False
        DataGridViewCellStyle85.BackColor = System.Drawing.Color.White
        Me.dgvAttend.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle85
        Me.dgvAttend.BackgroundColor = System.Drawing.Color.White
        Me.dgvAttend.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvAttend.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle86.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle86.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle86.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle86.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle86.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAttend.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle86
        Me.dgvAttend.ColumnHeadersHeight = 24
        Me.dgvAttend.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvAttend.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.attDoDate, Me.attMemberName, Me.attPayDivText, Me.attGoodsPriceShow, Me.attStartTime, Me.attEndTime, Me.attTimeTerm, Me.attTimeBasic, Me.attTimeBasicPrice, Me.attTimeOT, Me.attTimeOTPrice, Me.attTimeEtc, Me.attTimeEtcPrice, Me.attTimeWeek, Me.attTimeWeekPrice, Me.attTimeNight, Me.attTimeNightPrice, Me.attGoodsPriceNon, Me.attPriceEtc, Me.attPriceCar, Me.attGoodsPrice, Me.attPriceRate1, Me.attPriceRate2, Me.attPriceRate5, Me.attPriceRate6, Me.attPriceSum, Me.attEtcMemo})
        Me.dgvAttend.ContextMenuStrip = Me.ContextMenuStrip4
        DataGridViewCellStyle87.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle87.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle87.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle87.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle87.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle87.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle87.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvAttend.DefaultCellStyle = DataGridViewCellStyle87
        Me.dgvAttend.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAttend.fnCurrentListItemKey = ""
        Me.dgvAttend.fnDataUpdateTF = False
        Me.dgvAttend.fnFullRowSelectTF = True
        Me.dgvAttend.fnSelectedIndex = -1
        Me.dgvAttend.fnSetColumnSizeSaveTF = True
        Me.dgvAttend.fnSetColumnSizeSaveXMLTF = False
        Me.dgvAttend.fnSetEnterToTabTF = False
        Me.dgvAttend.fnSetHearderCombineTF = False
        Me.dgvAttend.fnSetShowRowNumber = False
        Me.dgvAttend.fnUseFilterTF = False
        Me.dgvAttend.fnUseFinderTF = True
        Me.dgvAttend.fnUseHideTF = False
        Me.dgvAttend.fnUseTopRowTF = False
        Me.dgvAttend.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvAttend.Location = New System.Drawing.Point(0, 37)
        Me.dgvAttend.MultiSelect = False
        Me.dgvAttend.Name = "dgvAttend"
        Me.dgvAttend.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle88.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle88.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle88.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle88.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle88.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle88.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle88.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAttend.RowHeadersDefaultCellStyle = DataGridViewCellStyle88
        Me.dgvAttend.RowHeadersVisible = False
        Me.dgvAttend.RowHeadersWidth = 50
        Me.dgvAttend.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvAttend.RowTemplate.Height = 23
        Me.dgvAttend.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvAttend.ShowCellErrors = False
        Me.dgvAttend.ShowCellToolTips = False
        Me.dgvAttend.ShowEditingIcon = False
        Me.dgvAttend.ShowRowErrors = False
        Me.dgvAttend.Size = New System.Drawing.Size(624, 473)
        Me.dgvAttend.TabIndex = 3
        '
        'attDoDate
        '
        Me.attDoDate.DataPropertyName = "DoDate"
        Me.attDoDate.HeaderText = "일자"
        Me.attDoDate.Name = "attDoDate"
        Me.attDoDate.ReadOnly = True
        '
        'attMemberName
        '
        Me.attMemberName.DataPropertyName = "MemberName"
        DataGridViewCellStyle89.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.attMemberName.DefaultCellStyle = DataGridViewCellStyle89
        Me.attMemberName.HeaderText = "직원명"
        Me.attMemberName.Name = "attMemberName"
        Me.attMemberName.ReadOnly = True
        '
        'attPayDivText
        '
        Me.attPayDivText.DataPropertyName = "PayDivText"
        Me.attPayDivText.HeaderText = "고용형태"
        Me.attPayDivText.Name = "attPayDivText"
        Me.attPayDivText.ReadOnly = True
        Me.attPayDivText.Width = 80
        '
        'attGoodsPriceShow
        '
        Me.attGoodsPriceShow.DataPropertyName = "GoodsPriceShow"
        DataGridViewCellStyle90.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle90.NullValue = Nothing
        Me.attGoodsPriceShow.DefaultCellStyle = DataGridViewCellStyle90
        Me.attGoodsPriceShow.HeaderText = "기준금액"
        Me.attGoodsPriceShow.Name = "attGoodsPriceShow"
        Me.attGoodsPriceShow.Width = 80
        '
        'attStartTime
        '
        Me.attStartTime.DataPropertyName = "StartTime"
        DataGridViewCellStyle91.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle91.NullValue = Nothing
        Me.attStartTime.DefaultCellStyle = DataGridViewCellStyle91
        Me.attStartTime.HeaderText = "출근"
        Me.attStartTime.Name = "attStartTime"
        Me.attStartTime.Width = 60
        '
        'attEndTime
        '
        Me.attEndTime.DataPropertyName = "EndTime"
        Me.attEndTime.HeaderText = "퇴근"
        Me.attEndTime.Name = "attEndTime"
        Me.attEndTime.Width = 60
        '
        'attTimeTerm
        '
        Me.attTimeTerm.DataPropertyName = "TimeTerm"
        Me.attTimeTerm.HeaderText = "시간"
        Me.attTimeTerm.Name = "attTimeTerm"
        Me.attTimeTerm.ReadOnly = True
        Me.attTimeTerm.Width = 60
        '
        'attTimeBasic
        '
        Me.attTimeBasic.DataPropertyName = "TimeBasic"
        DataGridViewCellStyle92.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.attTimeBasic.DefaultCellStyle = DataGridViewCellStyle92
        Me.attTimeBasic.HeaderText = "기본"
        Me.attTimeBasic.Name = "attTimeBasic"
        Me.attTimeBasic.ReadOnly = True
        Me.attTimeBasic.Width = 60
        '
        'attTimeBasicPrice
        '
        Me.attTimeBasicPrice.DataPropertyName = "TimeBasicPrice"
        DataGridViewCellStyle93.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.attTimeBasicPrice.DefaultCellStyle = DataGridViewCellStyle93
        Me.attTimeBasicPrice.HeaderText = "기본급여"
        Me.attTimeBasicPrice.Name = "attTimeBasicPrice"
        Me.attTimeBasicPrice.ReadOnly = True
        Me.attTimeBasicPrice.Width = 60
        '
        'attTimeOT
        '
        Me.attTimeOT.DataPropertyName = "TimeOT"
        DataGridViewCellStyle94.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.attTimeOT.DefaultCellStyle = DataGridViewCellStyle94
        Me.attTimeOT.HeaderText = "O/T"
        Me.attTimeOT.Name = "attTimeOT"
        Me.attTimeOT.ReadOnly = True
        Me.attTimeOT.Width = 60
        '
        'attTimeOTPrice
        '
        Me.attTimeOTPrice.DataPropertyName = "TimeOTPrice"
        DataGridViewCellStyle95.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.attTimeOTPrice.DefaultCellStyle = DataGridViewCellStyle95
        Me.attTimeOTPrice.HeaderText = "OT급여"
        Me.attTimeOTPrice.Name = "attTimeOTPrice"
        Me.attTimeOTPrice.ReadOnly = True
        Me.attTimeOTPrice.Width = 60
        '
        'attTimeEtc
        '
        Me.attTimeEtc.DataPropertyName = "TimeEtc"
        DataGridViewCellStyle96.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.attTimeEtc.DefaultCellStyle = DataGridViewCellStyle96
        Me.attTimeEtc.HeaderText = "특근"
        Me.attTimeEtc.Name = "attTimeEtc"
        Me.attTimeEtc.Width = 60
        '
        'attTimeEtcPrice
        '
        Me.attTimeEtcPrice.DataPropertyName = "TimeEtcPrice"
        DataGridViewCellStyle97.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.attTimeEtcPrice.DefaultCellStyle = DataGridViewCellStyle97
        Me.attTimeEtcPrice.HeaderText = "특근급여"
        Me.attTimeEtcPrice.Name = "attTimeEtcPrice"
        Me.attTimeEtcPrice.ReadOnly = True
        Me.attTimeEtcPrice.Width = 60
        '
        'attTimeWeek
        '
        Me.attTimeWeek.DataPropertyName = "TimeWeek"
        DataGridViewCellStyle98.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.attTimeWeek.DefaultCellStyle = DataGridViewCellStyle98
        Me.attTimeWeek.HeaderText = "주휴"
        Me.attTimeWeek.Name = "attTimeWeek"
        Me.attTimeWeek.Width = 60
        '
        'attTimeWeekPrice
        '
        Me.attTimeWeekPrice.DataPropertyName = "TimeWeekPrice"
        DataGridViewCellStyle99.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.attTimeWeekPrice.DefaultCellStyle = DataGridViewCellStyle99
        Me.attTimeWeekPrice.HeaderText = "주휴급여"
        Me.attTimeWeekPrice.Name = "attTimeWeekPrice"
        Me.attTimeWeekPrice.ReadOnly = True
        Me.attTimeWeekPrice.Width = 60
        '
        'attTimeNight
        '
        Me.attTimeNight.DataPropertyName = "TimeNight"
        DataGridViewCellStyle100.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.attTimeNight.DefaultCellStyle = DataGridViewCellStyle100
        Me.attTimeNight.HeaderText = "심야"
        Me.attTimeNight.Name = "attTimeNight"
        Me.attTimeNight.ReadOnly = True
        Me.attTimeNight.Width = 60
        '
        'attTimeNightPrice
        '
        Me.attTimeNightPrice.DataPropertyName = "TimeNightPrice"
        DataGridViewCellStyle101.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.attTimeNightPrice.DefaultCellStyle = DataGridViewCellStyle101
        Me.attTimeNightPrice.HeaderText = "심야급여"
        Me.attTimeNightPrice.Name = "attTimeNightPrice"
        Me.attTimeNightPrice.ReadOnly = True
        Me.attTimeNightPrice.Width = 60
        '
        'attGoodsPriceNon
        '
        Me.attGoodsPriceNon.DataPropertyName = "GoodsPriceNon"
        DataGridViewCellStyle102.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.attGoodsPriceNon.DefaultCellStyle = DataGridViewCellStyle102
        Me.attGoodsPriceNon.HeaderText = "일급"
        Me.attGoodsPriceNon.Name = "attGoodsPriceNon"
        Me.attGoodsPriceNon.ReadOnly = True
        Me.attGoodsPriceNon.Width = 90
        '
        'attPriceEtc
        '
        Me.attPriceEtc.DataPropertyName = "PriceEtc"
        DataGridViewCellStyle103.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.attPriceEtc.DefaultCellStyle = DataGridViewCellStyle103
        Me.attPriceEtc.HeaderText = "기타수당"
        Me.attPriceEtc.Name = "attPriceEtc"
        Me.attPriceEtc.Width = 90
        '
        'attPriceCar
        '
        Me.attPriceCar.DataPropertyName = "PriceCar"
        DataGridViewCellStyle104.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.attPriceCar.DefaultCellStyle = DataGridViewCellStyle104
        Me.attPriceCar.HeaderText = "교통비"
        Me.attPriceCar.Name = "attPriceCar"
        Me.attPriceCar.ReadOnly = True
        Me.attPriceCar.Width = 60
        '
        'attGoodsPrice
        '
        Me.attGoodsPrice.DataPropertyName = "GoodsPrice"
        DataGridViewCellStyle105.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle105.NullValue = Nothing
        Me.attGoodsPrice.DefaultCellStyle = DataGridViewCellStyle105
        Me.attGoodsPrice.HeaderText = "합계금액"
        Me.attGoodsPrice.Name = "attGoodsPrice"
        Me.attGoodsPrice.ReadOnly = True
        Me.attGoodsPrice.Width = 90
        '
        'attPriceRate1
        '
        Me.attPriceRate1.DataPropertyName = "PriceRate1"
        DataGridViewCellStyle106.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.attPriceRate1.DefaultCellStyle = DataGridViewCellStyle106
        Me.attPriceRate1.HeaderText = "3대보험"
        Me.attPriceRate1.Name = "attPriceRate1"
        Me.attPriceRate1.Width = 80
        '
        'attPriceRate2
        '
        Me.attPriceRate2.DataPropertyName = "PriceRate2"
        DataGridViewCellStyle107.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.attPriceRate2.DefaultCellStyle = DataGridViewCellStyle107
        Me.attPriceRate2.HeaderText = "산재보험"
        Me.attPriceRate2.Name = "attPriceRate2"
        Me.attPriceRate2.Width = 80
        '
        'attPriceRate5
        '
        Me.attPriceRate5.DataPropertyName = "PriceRate5"
        DataGridViewCellStyle108.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.attPriceRate5.DefaultCellStyle = DataGridViewCellStyle108
        Me.attPriceRate5.HeaderText = "월/연차수당"
        Me.attPriceRate5.Name = "attPriceRate5"
        Me.attPriceRate5.Width = 80
        '
        'attPriceRate6
        '
        Me.attPriceRate6.DataPropertyName = "PriceRate6"
        DataGridViewCellStyle109.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.attPriceRate6.DefaultCellStyle = DataGridViewCellStyle109
        Me.attPriceRate6.HeaderText = "퇴직연금"
        Me.attPriceRate6.Name = "attPriceRate6"
        Me.attPriceRate6.Width = 80
        '
        'attPriceSum
        '
        DataGridViewCellStyle110.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.attPriceSum.DefaultCellStyle = DataGridViewCellStyle110
        Me.attPriceSum.HeaderText = "합계"
        Me.attPriceSum.Name = "attPriceSum"
        Me.attPriceSum.ReadOnly = True
        Me.attPriceSum.Width = 80
        '
        'attEtcMemo
        '
        Me.attEtcMemo.DataPropertyName = "EtcMemo"
        DataGridViewCellStyle111.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.attEtcMemo.DefaultCellStyle = DataGridViewCellStyle111
        Me.attEtcMemo.HeaderText = "비고"
        Me.attEtcMemo.Name = "attEtcMemo"
        Me.attEtcMemo.Width = 120
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(123, 26)
        '
        'pnlSumC
        '
        Me.pnlSumC.Controls.Add(Me.rdoSumC)
        Me.pnlSumC.Controls.Add(Me.Label7)
        Me.pnlSumC.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSumC.Location = New System.Drawing.Point(0, 0)
        Me.pnlSumC.Margin = New System.Windows.Forms.Padding(3, 3, 3, 8)
        Me.pnlSumC.Name = "pnlSumC"
        Me.pnlSumC.Padding = New System.Windows.Forms.Padding(0, 0, 0, 8)
        Me.pnlSumC.Size = New System.Drawing.Size(624, 37)
        Me.pnlSumC.TabIndex = 15
        '
        'rdoSumC
        '
        Me.rdoSumC.Controls.Add(Me.rdoSumC_B)
        Me.rdoSumC.Controls.Add(Me.rdoSumC_A)
        Me.rdoSumC.Location = New System.Drawing.Point(80, 8)
        Me.rdoSumC.Name = "rdoSumC"
        Me.rdoSumC.Size = New System.Drawing.Size(392, 21)
        Me.rdoSumC.TabIndex = 3
        '
        'rdoSumC_B
        '
        Me.rdoSumC_B.Location = New System.Drawing.Point(72, 0)
        Me.rdoSumC_B.Name = "rdoSumC_B"
        Me.rdoSumC_B.Size = New System.Drawing.Size(72, 21)
        Me.rdoSumC_B.TabIndex = 0
        Me.rdoSumC_B.Text = "일자별"
        Me.rdoSumC_B.UseVisualStyleBackColor = True
        '
        'rdoSumC_A
        '
        Me.rdoSumC_A.Checked = True
        Me.rdoSumC_A.Location = New System.Drawing.Point(8, 0)
        Me.rdoSumC_A.Name = "rdoSumC_A"
        Me.rdoSumC_A.Size = New System.Drawing.Size(64, 21)
        Me.rdoSumC_A.TabIndex = 0
        Me.rdoSumC_A.TabStop = True
        Me.rdoSumC_A.Text = "직원별"
        Me.rdoSumC_A.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 21)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "부분합"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tpObtainB
        '
        Me.tpObtainB.Controls.Add(Me.dgvPay)
        Me.tpObtainB.Location = New System.Drawing.Point(4, 22)
        Me.tpObtainB.Name = "tpObtainB"
        Me.tpObtainB.Size = New System.Drawing.Size(624, 510)
        Me.tpObtainB.TabIndex = 4
        Me.tpObtainB.Text = "경비"
        Me.tpObtainB.UseVisualStyleBackColor = True
        '
        'dgvPay
        '
        Me.dgvPay.AllowDrop = True
        Me.dgvPay.AllowUserToAddRows = False
        Me.dgvPay.AllowUserToDeleteRows = False
        Me.dgvPay.AllowUserToOrderColumns = True
        Me.dgvPay.AllowUserToResizeRows = False
        DataGridViewCellStyle112.BackColor = System.Drawing.Color.White
        Me.dgvPay.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle112
        Me.dgvPay.BackgroundColor = System.Drawing.Color.White
        Me.dgvPay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvPay.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle113.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle113.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle113.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle113.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle113.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle113.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle113.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPay.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle113
        Me.dgvPay.ColumnHeadersHeight = 24
        Me.dgvPay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPay.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BDoDate, Me.PayCompany, Me.AccountName, Me.bDetailMemo, Me.TypeText, Me.ReceiptDivText, Me.GoodsPrice, Me.GoodsPriceNon, Me.GoodsTax})
        Me.dgvPay.ContextMenuStrip = Me.ContextMenuStrip5
        DataGridViewCellStyle114.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle114.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle114.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle114.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle114.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle114.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle114.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPay.DefaultCellStyle = DataGridViewCellStyle114
        Me.dgvPay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPay.fnCurrentListItemKey = ""
        Me.dgvPay.fnDataUpdateTF = False
        Me.dgvPay.fnFullRowSelectTF = True
        Me.dgvPay.fnSelectedIndex = -1
        Me.dgvPay.fnSetColumnSizeSaveTF = True
        Me.dgvPay.fnSetColumnSizeSaveXMLTF = False
        Me.dgvPay.fnSetEnterToTabTF = False
        Me.dgvPay.fnSetHearderCombineTF = False
        Me.dgvPay.fnSetShowRowNumber = False
        Me.dgvPay.fnUseFilterTF = False
        Me.dgvPay.fnUseFinderTF = True
        Me.dgvPay.fnUseHideTF = False
        Me.dgvPay.fnUseTopRowTF = False
        Me.dgvPay.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvPay.Location = New System.Drawing.Point(0, 0)
        Me.dgvPay.MultiSelect = False
        Me.dgvPay.Name = "dgvPay"
        Me.dgvPay.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle115.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle115.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle115.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle115.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle115.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle115.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle115.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPay.RowHeadersDefaultCellStyle = DataGridViewCellStyle115
        Me.dgvPay.RowHeadersVisible = False
        Me.dgvPay.RowHeadersWidth = 30
        Me.dgvPay.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvPay.RowTemplate.Height = 23
        Me.dgvPay.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvPay.ShowCellErrors = False
        Me.dgvPay.ShowEditingIcon = False
        Me.dgvPay.ShowRowErrors = False
        Me.dgvPay.Size = New System.Drawing.Size(624, 510)
        Me.dgvPay.TabIndex = 16
        '
        'ContextMenuStrip5
        '
        Me.ContextMenuStrip5.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip5.Size = New System.Drawing.Size(123, 60)
        '
        'tpStock
        '
        Me.tpStock.Controls.Add(Me.dgvStock)
        Me.tpStock.Location = New System.Drawing.Point(4, 22)
        Me.tpStock.Name = "tpStock"
        Me.tpStock.Size = New System.Drawing.Size(624, 510)
        Me.tpStock.TabIndex = 3
        Me.tpStock.Text = "재고마감"
        Me.tpStock.UseVisualStyleBackColor = True
        '
        'dgvStock
        '
        Me.dgvStock.AllowUserToAddRows = False
        Me.dgvStock.AllowUserToDeleteRows = False
        Me.dgvStock.AllowUserToOrderColumns = True
        Me.dgvStock.AllowUserToResizeRows = False
        DataGridViewCellStyle116.BackColor = System.Drawing.Color.White
        Me.dgvStock.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle116
        Me.dgvStock.BackgroundColor = System.Drawing.Color.White
        Me.dgvStock.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvStock.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgvStock.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle117.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle117.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle117.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle117.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle117.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle117.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle117.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvStock.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle117
        Me.dgvStock.ColumnHeadersHeight = 24
        Me.dgvStock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvStock.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.stockGoodsCode, Me.stockGoodsCompany, Me.stockGoodsName, Me.stockGoodsStd, Me.stockUnitText, Me.stockGoodsCount, Me.stockGoodsPriceShow, Me.stockGoodsPriceShowNon, Me.stockGoodsPriceNon, Me.stockGoodsTax, Me.stockGoodsPrice, Me.stockEtcMemo, Me.stockNation, Me.stockTaxDivText, Me.stockExplain1, Me.stockGoodsMemo, Me.stockGoodsGroup, Me.stockEditDate})
        Me.dgvStock.ContextMenuStrip = Me.ContextMenuStrip5
        DataGridViewCellStyle118.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle118.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle118.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle118.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle118.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle118.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle118.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvStock.DefaultCellStyle = DataGridViewCellStyle118
        Me.dgvStock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvStock.fnCurrentListItemKey = ""
        Me.dgvStock.fnDataUpdateTF = False
        Me.dgvStock.fnFullRowSelectTF = True
        Me.dgvStock.fnSelectedIndex = -1
        Me.dgvStock.fnSetColumnSizeSaveTF = True
        Me.dgvStock.fnSetColumnSizeSaveXMLTF = False
        Me.dgvStock.fnSetEnterToTabTF = False
        Me.dgvStock.fnSetHearderCombineTF = False
        Me.dgvStock.fnSetShowRowNumber = False
        Me.dgvStock.fnUseFilterTF = False
        Me.dgvStock.fnUseFinderTF = True
        Me.dgvStock.fnUseHideTF = True
        Me.dgvStock.fnUseTopRowTF = False
        Me.dgvStock.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvStock.Location = New System.Drawing.Point(0, 0)
        Me.dgvStock.Name = "dgvStock"
        Me.dgvStock.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle119.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle119.BackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle119.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle119.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle119.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle119.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle119.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvStock.RowHeadersDefaultCellStyle = DataGridViewCellStyle119
        Me.dgvStock.RowHeadersVisible = False
        Me.dgvStock.RowHeadersWidth = 32
        Me.dgvStock.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvStock.RowTemplate.Height = 23
        Me.dgvStock.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvStock.ShowCellErrors = False
        Me.dgvStock.ShowEditingIcon = False
        Me.dgvStock.ShowRowErrors = False
        Me.dgvStock.Size = New System.Drawing.Size(624, 510)
        Me.dgvStock.TabIndex = 4
        '
        'stockGoodsCode
        '
        Me.stockGoodsCode.DataPropertyName = "GoodsCode"
        DataGridViewCellStyle120.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.stockGoodsCode.DefaultCellStyle = DataGridViewCellStyle120
        Me.stockGoodsCode.Frozen = True
        Me.stockGoodsCode.HeaderText = "상품코드"
        Me.stockGoodsCode.Name = "stockGoodsCode"
        Me.stockGoodsCode.ReadOnly = True
        Me.stockGoodsCode.Width = 80
        '
        'stockGoodsCompany
        '
        Me.stockGoodsCompany.DataPropertyName = "GoodsCompany"
        DataGridViewCellStyle121.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.stockGoodsCompany.DefaultCellStyle = DataGridViewCellStyle121
        Me.stockGoodsCompany.Frozen = True
        Me.stockGoodsCompany.HeaderText = "제조사"
        Me.stockGoodsCompany.Name = "stockGoodsCompany"
        Me.stockGoodsCompany.ReadOnly = True
        '
        'stockGoodsName
        '
        Me.stockGoodsName.DataPropertyName = "GoodsName"
        DataGridViewCellStyle122.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.stockGoodsName.DefaultCellStyle = DataGridViewCellStyle122
        Me.stockGoodsName.Frozen = True
        Me.stockGoodsName.HeaderText = "상품명"
        Me.stockGoodsName.Name = "stockGoodsName"
        Me.stockGoodsName.ReadOnly = True
        Me.stockGoodsName.Width = 200
        '
        'stockGoodsStd
        '
        Me.stockGoodsStd.DataPropertyName = "GoodsStd"
        DataGridViewCellStyle123.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.stockGoodsStd.DefaultCellStyle = DataGridViewCellStyle123
        Me.stockGoodsStd.Frozen = True
        Me.stockGoodsStd.HeaderText = "규격"
        Me.stockGoodsStd.Name = "stockGoodsStd"
        Me.stockGoodsStd.ReadOnly = True
        '
        'stockUnitText
        '
        Me.stockUnitText.DataPropertyName = "UnitText"
        DataGridViewCellStyle124.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.stockUnitText.DefaultCellStyle = DataGridViewCellStyle124
        Me.stockUnitText.Frozen = True
        Me.stockUnitText.HeaderText = "단위"
        Me.stockUnitText.Name = "stockUnitText"
        Me.stockUnitText.ReadOnly = True
        Me.stockUnitText.Width = 60
        '
        'stockGoodsCount
        '
        Me.stockGoodsCount.DataPropertyName = "GoodsCount"
        DataGridViewCellStyle125.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle125.Format = "N0"
        DataGridViewCellStyle125.NullValue = Nothing
        Me.stockGoodsCount.DefaultCellStyle = DataGridViewCellStyle125
        Me.stockGoodsCount.HeaderText = "실사재고"
        Me.stockGoodsCount.Name = "stockGoodsCount"
        Me.stockGoodsCount.Width = 80
        '
        'stockGoodsPriceShow
        '
        Me.stockGoodsPriceShow.DataPropertyName = "GoodsPriceShow"
        DataGridViewCellStyle126.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.stockGoodsPriceShow.DefaultCellStyle = DataGridViewCellStyle126
        Me.stockGoodsPriceShow.HeaderText = "단가"
        Me.stockGoodsPriceShow.Name = "stockGoodsPriceShow"
        Me.stockGoodsPriceShow.ReadOnly = True
        Me.stockGoodsPriceShow.Width = 80
        '
        'stockGoodsPriceShowNon
        '
        Me.stockGoodsPriceShowNon.DataPropertyName = "GoodsPriceShowNon"
        DataGridViewCellStyle127.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.stockGoodsPriceShowNon.DefaultCellStyle = DataGridViewCellStyle127
        Me.stockGoodsPriceShowNon.HeaderText = "미포함단가"
        Me.stockGoodsPriceShowNon.Name = "stockGoodsPriceShowNon"
        Me.stockGoodsPriceShowNon.ReadOnly = True
        Me.stockGoodsPriceShowNon.Width = 80
        '
        'stockGoodsPriceNon
        '
        Me.stockGoodsPriceNon.DataPropertyName = "GoodsPriceNon"
        DataGridViewCellStyle128.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.stockGoodsPriceNon.DefaultCellStyle = DataGridViewCellStyle128
        Me.stockGoodsPriceNon.HeaderText = "공급금액"
        Me.stockGoodsPriceNon.Name = "stockGoodsPriceNon"
        Me.stockGoodsPriceNon.ReadOnly = True
        Me.stockGoodsPriceNon.Width = 80
        '
        'stockGoodsTax
        '
        Me.stockGoodsTax.DataPropertyName = "GoodsTax"
        DataGridViewCellStyle129.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.stockGoodsTax.DefaultCellStyle = DataGridViewCellStyle129
        Me.stockGoodsTax.HeaderText = "부가세"
        Me.stockGoodsTax.Name = "stockGoodsTax"
        Me.stockGoodsTax.ReadOnly = True
        Me.stockGoodsTax.Width = 70
        '
        'stockGoodsPrice
        '
        Me.stockGoodsPrice.DataPropertyName = "GoodsPrice"
        DataGridViewCellStyle130.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.stockGoodsPrice.DefaultCellStyle = DataGridViewCellStyle130
        Me.stockGoodsPrice.HeaderText = "합계금액"
        Me.stockGoodsPrice.Name = "stockGoodsPrice"
        '
        'stockEtcMemo
        '
        Me.stockEtcMemo.DataPropertyName = "EtcMemo"
        Me.stockEtcMemo.HeaderText = "비고"
        Me.stockEtcMemo.Name = "stockEtcMemo"
        '
        'stockNation
        '
        Me.stockNation.DataPropertyName = "Nation"
        Me.stockNation.HeaderText = "원산지"
        Me.stockNation.Name = "stockNation"
        Me.stockNation.ReadOnly = True
        Me.stockNation.Width = 80
        '
        'stockTaxDivText
        '
        Me.stockTaxDivText.DataPropertyName = "TaxDivText"
        Me.stockTaxDivText.HeaderText = "과세"
        Me.stockTaxDivText.Name = "stockTaxDivText"
        Me.stockTaxDivText.ReadOnly = True
        Me.stockTaxDivText.Width = 60
        '
        'stockExplain1
        '
        Me.stockExplain1.DataPropertyName = "Explain1"
        DataGridViewCellStyle131.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.stockExplain1.DefaultCellStyle = DataGridViewCellStyle131
        Me.stockExplain1.HeaderText = "적요"
        Me.stockExplain1.Name = "stockExplain1"
        Me.stockExplain1.ReadOnly = True
        Me.stockExplain1.Width = 200
        '
        'stockGoodsMemo
        '
        Me.stockGoodsMemo.DataPropertyName = "GoodsMemo"
        Me.stockGoodsMemo.HeaderText = "상태"
        Me.stockGoodsMemo.Name = "stockGoodsMemo"
        Me.stockGoodsMemo.ReadOnly = True
        '
        'stockGoodsGroup
        '
        Me.stockGoodsGroup.DataPropertyName = "GoodsGroup"
        Me.stockGoodsGroup.HeaderText = "상품분류"
        Me.stockGoodsGroup.Name = "stockGoodsGroup"
        Me.stockGoodsGroup.ReadOnly = True
        '
        'stockEditDate
        '
        Me.stockEditDate.DataPropertyName = "EditDate"
        Me.stockEditDate.HeaderText = "수정일시"
        Me.stockEditDate.Name = "stockEditDate"
        Me.stockEditDate.ReadOnly = True
        '
        'tpClose
        '
        Me.tpClose.Controls.Add(Me.dgvClose)
        Me.tpClose.Controls.Add(Me.pnlSumF)
        Me.tpClose.Location = New System.Drawing.Point(4, 22)
        Me.tpClose.Name = "tpClose"
        Me.tpClose.Size = New System.Drawing.Size(624, 510)
        Me.tpClose.TabIndex = 5
        Me.tpClose.Text = "마감"
        Me.tpClose.UseVisualStyleBackColor = True
        '
        'dgvClose
        '
        Me.dgvClose.AllowUserToAddRows = False
        Me.dgvClose.AllowUserToDeleteRows = False
        Me.dgvClose.AllowUserToOrderColumns = True
        Me.dgvClose.AllowUserToResizeRows = False
        DataGridViewCellStyle132.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgvClose.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle132
        Me.dgvClose.BackgroundColor = System.Drawing.Color.White
        Me.dgvClose.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvClose.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgvClose.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle133.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle133.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle133.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle133.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle133.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle133.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle133.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvClose.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle133
        Me.dgvClose.ColumnHeadersHeight = 24
        Me.dgvClose.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvClose.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FSelectTF, Me.FDoDate, Me.FCompanyNickName, Me.FTimeDIvName, Me.FGoodsCount, Me.FGoodsPriceShow, Me.FGoodsTaxNonOut, Me.FGoodsTaxOut, Me.FGoodsPriceOut, Me.FEtcMemo, Me.FDetailMemo, Me.FSendTF, Me.FRegDate, Me.FMemberIdx, Me.FTimeDivIdx, Me.FStoreIdx, Me.FOutputDateIdx, Me.FOutputIdx, Me.FOutputDetailIdx, Me.FTaxDateIdx, Me.FTaxIdx})
        Me.dgvClose.ContextMenuStrip = Me.ContextMenuStrip6
        DataGridViewCellStyle134.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle134.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle134.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle134.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle134.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle134.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle134.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvClose.DefaultCellStyle = DataGridViewCellStyle134
        Me.dgvClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvClose.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvClose.fnCurrentListItemKey = ""
        Me.dgvClose.fnDataUpdateTF = False
        Me.dgvClose.fnFullRowSelectTF = True
        Me.dgvClose.fnSelectedIndex = -1
        Me.dgvClose.fnSetColumnSizeSaveTF = True
        Me.dgvClose.fnSetColumnSizeSaveXMLTF = False
        Me.dgvClose.fnSetEnterToTabTF = False
        Me.dgvClose.fnSetHearderCombineTF = False
        Me.dgvClose.fnSetShowRowNumber = False
        Me.dgvClose.fnUseFilterTF = False
        Me.dgvClose.fnUseFinderTF = True
        Me.dgvClose.fnUseHideTF = True
        Me.dgvClose.fnUseTopRowTF = False
        Me.dgvClose.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvClose.Location = New System.Drawing.Point(0, 37)
        Me.dgvClose.MultiSelect = False
        Me.dgvClose.Name = "dgvClose"
        Me.dgvClose.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle135.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle135.BackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle135.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle135.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle135.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle135.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle135.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvClose.RowHeadersDefaultCellStyle = DataGridViewCellStyle135
        Me.dgvClose.RowHeadersVisible = False
        Me.dgvClose.RowHeadersWidth = 32
        Me.dgvClose.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvClose.RowTemplate.Height = 23
        Me.dgvClose.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvClose.ShowCellErrors = False
        Me.dgvClose.ShowEditingIcon = False
        Me.dgvClose.ShowRowErrors = False
        Me.dgvClose.Size = New System.Drawing.Size(624, 473)
        Me.dgvClose.StandardTab = True
        Me.dgvClose.TabIndex = 13
        '
        'FSelectTF
        '
        Me.FSelectTF.HeaderText = "선택"
        Me.FSelectTF.Name = "FSelectTF"
        Me.FSelectTF.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FSelectTF.TrueValue = "SelectTF"
        Me.FSelectTF.Width = 40
        '
        'FDoDate
        '
        Me.FDoDate.DataPropertyName = "DoDate"
        Me.FDoDate.HeaderText = "마감일"
        Me.FDoDate.Name = "FDoDate"
        Me.FDoDate.ReadOnly = True
        Me.FDoDate.Width = 80
        '
        'FCompanyNickName
        '
        Me.FCompanyNickName.DataPropertyName = "CompanyNickName"
        DataGridViewCellStyle136.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.FCompanyNickName.DefaultCellStyle = DataGridViewCellStyle136
        Me.FCompanyNickName.HeaderText = "거래처명"
        Me.FCompanyNickName.Name = "FCompanyNickName"
        Me.FCompanyNickName.ReadOnly = True
        Me.FCompanyNickName.Width = 150
        '
        'FTimeDIvName
        '
        Me.FTimeDIvName.DataPropertyName = "TimeDIvName"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.FTimeDIvName.DefaultCellStyle = DataGridViewCellStyle1
        Me.FTimeDIvName.HeaderText = "품목"
        Me.FTimeDIvName.Name = "FTimeDIvName"
        Me.FTimeDIvName.ReadOnly = True
        Me.FTimeDIvName.Width = 80
        '
        'FGoodsCount
        '
        Me.FGoodsCount.DataPropertyName = "GoodsCount"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.FGoodsCount.DefaultCellStyle = DataGridViewCellStyle2
        Me.FGoodsCount.HeaderText = "합계수량"
        Me.FGoodsCount.Name = "FGoodsCount"
        Me.FGoodsCount.ReadOnly = True
        Me.FGoodsCount.Width = 60
        '
        'FGoodsPriceShow
        '
        Me.FGoodsPriceShow.DataPropertyName = "GoodsPriceShow"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.FGoodsPriceShow.DefaultCellStyle = DataGridViewCellStyle3
        Me.FGoodsPriceShow.HeaderText = "단가"
        Me.FGoodsPriceShow.Name = "FGoodsPriceShow"
        Me.FGoodsPriceShow.ReadOnly = True
        Me.FGoodsPriceShow.Width = 60
        '
        'FGoodsTaxNonOut
        '
        Me.FGoodsTaxNonOut.DataPropertyName = "GoodsTaxNonOut"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.FGoodsTaxNonOut.DefaultCellStyle = DataGridViewCellStyle4
        Me.FGoodsTaxNonOut.HeaderText = "공급금액"
        Me.FGoodsTaxNonOut.Name = "FGoodsTaxNonOut"
        Me.FGoodsTaxNonOut.ReadOnly = True
        Me.FGoodsTaxNonOut.Width = 80
        '
        'FGoodsTaxOut
        '
        Me.FGoodsTaxOut.DataPropertyName = "GoodsTaxOut"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.FGoodsTaxOut.DefaultCellStyle = DataGridViewCellStyle5
        Me.FGoodsTaxOut.HeaderText = "부가세"
        Me.FGoodsTaxOut.Name = "FGoodsTaxOut"
        Me.FGoodsTaxOut.Width = 70
        '
        'FGoodsPriceOut
        '
        Me.FGoodsPriceOut.DataPropertyName = "GoodsPriceOut"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.FGoodsPriceOut.DefaultCellStyle = DataGridViewCellStyle6
        Me.FGoodsPriceOut.HeaderText = "합계금액"
        Me.FGoodsPriceOut.Name = "FGoodsPriceOut"
        Me.FGoodsPriceOut.Width = 80
        '
        'FEtcMemo
        '
        Me.FEtcMemo.DataPropertyName = "EtcMemo"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.FEtcMemo.DefaultCellStyle = DataGridViewCellStyle7
        Me.FEtcMemo.HeaderText = "마감기간"
        Me.FEtcMemo.Name = "FEtcMemo"
        Me.FEtcMemo.ReadOnly = True
        Me.FEtcMemo.Width = 130
        '
        'FDetailMemo
        '
        Me.FDetailMemo.DataPropertyName = "DetailMemo"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.FDetailMemo.DefaultCellStyle = DataGridViewCellStyle8
        Me.FDetailMemo.HeaderText = "비고"
        Me.FDetailMemo.Name = "FDetailMemo"
        '
        'FSendTF
        '
        Me.FSendTF.HeaderText = "계산서"
        Me.FSendTF.Name = "FSendTF"
        Me.FSendTF.ReadOnly = True
        '
        'FRegDate
        '
        Me.FRegDate.DataPropertyName = "RegDate"
        Me.FRegDate.HeaderText = "등록일"
        Me.FRegDate.Name = "FRegDate"
        Me.FRegDate.ReadOnly = True
        Me.FRegDate.Width = 80
        '
        'FMemberIdx
        '
        Me.FMemberIdx.DataPropertyName = "MemberIdx"
        Me.FMemberIdx.HeaderText = "FMemberIdx"
        Me.FMemberIdx.Name = "FMemberIdx"
        Me.FMemberIdx.Visible = False
        '
        'FTimeDivIdx
        '
        Me.FTimeDivIdx.DataPropertyName = "TimeDivIdx"
        Me.FTimeDivIdx.HeaderText = "FTimeDivIdx"
        Me.FTimeDivIdx.Name = "FTimeDivIdx"
        Me.FTimeDivIdx.Visible = False
        '
        'FStoreIdx
        '
        Me.FStoreIdx.DataPropertyName = "StoreIdx"
        Me.FStoreIdx.HeaderText = "FStoreIdx"
        Me.FStoreIdx.Name = "FStoreIdx"
        Me.FStoreIdx.Visible = False
        '
        'FOutputDateIdx
        '
        Me.FOutputDateIdx.DataPropertyName = "OutputDateIdx"
        Me.FOutputDateIdx.HeaderText = "FOutputDateIdx"
        Me.FOutputDateIdx.Name = "FOutputDateIdx"
        Me.FOutputDateIdx.Visible = False
        '
        'FOutputIdx
        '
        Me.FOutputIdx.DataPropertyName = "OutputIdx"
        Me.FOutputIdx.HeaderText = "FOutputIdx"
        Me.FOutputIdx.Name = "FOutputIdx"
        Me.FOutputIdx.Visible = False
        '
        'FOutputDetailIdx
        '
        Me.FOutputDetailIdx.DataPropertyName = "OutputDetailIdx"
        Me.FOutputDetailIdx.HeaderText = "FOutputDetailIdx"
        Me.FOutputDetailIdx.Name = "FOutputDetailIdx"
        Me.FOutputDetailIdx.Visible = False
        '
        'FTaxDateIdx
        '
        Me.FTaxDateIdx.DataPropertyName = "TaxDateIdx"
        Me.FTaxDateIdx.HeaderText = "FTaxDateIdx"
        Me.FTaxDateIdx.Name = "FTaxDateIdx"
        Me.FTaxDateIdx.Visible = False
        '
        'FTaxIdx
        '
        Me.FTaxIdx.DataPropertyName = "TaxIdx"
        Me.FTaxIdx.HeaderText = "FTaxIdx"
        Me.FTaxIdx.Name = "FTaxIdx"
        Me.FTaxIdx.Visible = False
        '
        'ContextMenuStrip6
        '
        Me.ContextMenuStrip6.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip6.Size = New System.Drawing.Size(123, 26)
        '
        'pnlSumF
        '
        Me.pnlSumF.Controls.Add(Me.btnDeleteF)
        Me.pnlSumF.Controls.Add(Me.rdoSumF_D)
        Me.pnlSumF.Controls.Add(Me.rdoSumF)
        Me.pnlSumF.Controls.Add(Me.Label6)
        Me.pnlSumF.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSumF.Location = New System.Drawing.Point(0, 0)
        Me.pnlSumF.Margin = New System.Windows.Forms.Padding(3, 3, 3, 8)
        Me.pnlSumF.Name = "pnlSumF"
        Me.pnlSumF.Padding = New System.Windows.Forms.Padding(0, 0, 0, 8)
        Me.pnlSumF.Size = New System.Drawing.Size(624, 37)
        Me.pnlSumF.TabIndex = 14
        '
        'btnDeleteF
        '
        Me.btnDeleteF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteF.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnDeleteF.fnSoftButton = True
        Me.btnDeleteF.Image = CType(resources.GetObject("btnDeleteF.Image"), System.Drawing.Image)
        Me.btnDeleteF.Location = New System.Drawing.Point(544, 8)
        Me.btnDeleteF.Name = "btnDeleteF"
        Me.btnDeleteF.SetImageXGap = 0
        Me.btnDeleteF.SetImageYGap = 0
        Me.btnDeleteF.SetXGap = 8
        Me.btnDeleteF.SetYGap = 0
        Me.btnDeleteF.Size = New System.Drawing.Size(72, 24)
        Me.btnDeleteF.TabIndex = 458
        Me.btnDeleteF.Tag = "DeleteTF"
        Me.btnDeleteF.Text = "삭제"
        Me.btnDeleteF.UseVisualStyleBackColor = False
        '
        'rdoSumF_D
        '
        Me.rdoSumF_D.Location = New System.Drawing.Point(476, 10)
        Me.rdoSumF_D.Name = "rdoSumF_D"
        Me.rdoSumF_D.Size = New System.Drawing.Size(72, 21)
        Me.rdoSumF_D.TabIndex = 0
        Me.rdoSumF_D.Text = "급식대상"
        Me.rdoSumF_D.UseVisualStyleBackColor = True
        Me.rdoSumF_D.Visible = False
        '
        'rdoSumF
        '
        Me.rdoSumF.Controls.Add(Me.rdoSumF_E)
        Me.rdoSumF.Controls.Add(Me.rdoSumF_C)
        Me.rdoSumF.Controls.Add(Me.rdoSumF_B)
        Me.rdoSumF.Controls.Add(Me.rdoSumF_A)
        Me.rdoSumF.Location = New System.Drawing.Point(80, 8)
        Me.rdoSumF.Name = "rdoSumF"
        Me.rdoSumF.Size = New System.Drawing.Size(312, 21)
        Me.rdoSumF.TabIndex = 3
        '
        'rdoSumF_E
        '
        Me.rdoSumF_E.Location = New System.Drawing.Point(224, 0)
        Me.rdoSumF_E.Name = "rdoSumF_E"
        Me.rdoSumF_E.Size = New System.Drawing.Size(72, 21)
        Me.rdoSumF_E.TabIndex = 0
        Me.rdoSumF_E.Text = "없음"
        Me.rdoSumF_E.UseVisualStyleBackColor = True
        '
        'rdoSumF_C
        '
        Me.rdoSumF_C.Location = New System.Drawing.Point(144, 0)
        Me.rdoSumF_C.Name = "rdoSumF_C"
        Me.rdoSumF_C.Size = New System.Drawing.Size(72, 21)
        Me.rdoSumF_C.TabIndex = 0
        Me.rdoSumF_C.Text = "거래처"
        Me.rdoSumF_C.UseVisualStyleBackColor = True
        '
        'rdoSumF_B
        '
        Me.rdoSumF_B.Location = New System.Drawing.Point(64, 0)
        Me.rdoSumF_B.Name = "rdoSumF_B"
        Me.rdoSumF_B.Size = New System.Drawing.Size(72, 21)
        Me.rdoSumF_B.TabIndex = 0
        Me.rdoSumF_B.Text = "급식종류"
        Me.rdoSumF_B.UseVisualStyleBackColor = True
        '
        'rdoSumF_A
        '
        Me.rdoSumF_A.Checked = True
        Me.rdoSumF_A.Location = New System.Drawing.Point(8, 0)
        Me.rdoSumF_A.Name = "rdoSumF_A"
        Me.rdoSumF_A.Size = New System.Drawing.Size(56, 21)
        Me.rdoSumF_A.TabIndex = 0
        Me.rdoSumF_A.TabStop = True
        Me.rdoSumF_A.Text = "일자"
        Me.rdoSumF_A.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 21)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "부분합"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlOptionDetail1
        '
        Me.pnlOptionDetail1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.pnlOptionDetail1.Controls.Add(Me.VistaBox5)
        Me.pnlOptionDetail1.Controls.Add(Me.VistaBox3)
        Me.pnlOptionDetail1.Controls.Add(Me.VistaBox2)
        Me.pnlOptionDetail1.Controls.Add(Me.VistaBox1)
        Me.pnlOptionDetail1.Controls.Add(Me.VistaBox4)
        Me.pnlOptionDetail1.Controls.Add(Me.txtCompanyPayRate)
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
        Me.pnlOptionDetail1.fnColorType = Quariza.VistaFlatPanel.ColorType.Orange
        Me.pnlOptionDetail1.fnSetText = "비율 옵션"
        Me.pnlOptionDetail1.fnTitleVisibleTF = True
        Me.pnlOptionDetail1.Location = New System.Drawing.Point(88, 40)
        Me.pnlOptionDetail1.Name = "pnlOptionDetail1"
        Me.pnlOptionDetail1.Padding = New System.Windows.Forms.Padding(0, 24, 0, 0)
        Me.pnlOptionDetail1.Size = New System.Drawing.Size(248, 360)
        Me.pnlOptionDetail1.TabIndex = 4
        Me.pnlOptionDetail1.Visible = False
        '
        'VistaBox5
        '
        Me.VistaBox5.fnAutoTrimTF = True
        Me.VistaBox5.fnInputAutoComma = True
        Me.VistaBox5.fnInputDecimalPoint = True
        Me.VistaBox5.fnInputMinus = False
        Me.VistaBox5.fnInputNumber = True
        Me.VistaBox5.fnInputPlus = False
        Me.VistaBox5.fnInputRequire = False
        Me.VistaBox5.fnSetBackColorChange = True
        Me.VistaBox5.fnSetEnterToTabTF = False
        Me.VistaBox5.fnTextDefault = ""
        Me.VistaBox5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.VistaBox5.Location = New System.Drawing.Point(136, 264)
        Me.VistaBox5.MaxLength = 10
        Me.VistaBox5.Name = "VistaBox5"
        Me.VistaBox5.Size = New System.Drawing.Size(56, 21)
        Me.VistaBox5.TabIndex = 12
        Me.VistaBox5.Text = "0.01"
        Me.VistaBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'VistaBox3
        '
        Me.VistaBox3.fnAutoTrimTF = True
        Me.VistaBox3.fnInputAutoComma = True
        Me.VistaBox3.fnInputDecimalPoint = True
        Me.VistaBox3.fnInputMinus = False
        Me.VistaBox3.fnInputNumber = True
        Me.VistaBox3.fnInputPlus = False
        Me.VistaBox3.fnInputRequire = False
        Me.VistaBox3.fnSetBackColorChange = True
        Me.VistaBox3.fnSetEnterToTabTF = False
        Me.VistaBox3.fnTextDefault = ""
        Me.VistaBox3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.VistaBox3.Location = New System.Drawing.Point(136, 328)
        Me.VistaBox3.MaxLength = 10
        Me.VistaBox3.Name = "VistaBox3"
        Me.VistaBox3.Size = New System.Drawing.Size(56, 21)
        Me.VistaBox3.TabIndex = 12
        Me.VistaBox3.Text = "0.083"
        Me.VistaBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'VistaBox2
        '
        Me.VistaBox2.fnAutoTrimTF = True
        Me.VistaBox2.fnInputAutoComma = True
        Me.VistaBox2.fnInputDecimalPoint = True
        Me.VistaBox2.fnInputMinus = False
        Me.VistaBox2.fnInputNumber = True
        Me.VistaBox2.fnInputPlus = False
        Me.VistaBox2.fnInputRequire = False
        Me.VistaBox2.fnSetBackColorChange = True
        Me.VistaBox2.fnSetEnterToTabTF = False
        Me.VistaBox2.fnTextDefault = ""
        Me.VistaBox2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.VistaBox2.Location = New System.Drawing.Point(136, 296)
        Me.VistaBox2.MaxLength = 10
        Me.VistaBox2.Name = "VistaBox2"
        Me.VistaBox2.Size = New System.Drawing.Size(56, 21)
        Me.VistaBox2.TabIndex = 12
        Me.VistaBox2.Text = "0.0403"
        Me.VistaBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'VistaBox1
        '
        Me.VistaBox1.fnAutoTrimTF = True
        Me.VistaBox1.fnInputAutoComma = True
        Me.VistaBox1.fnInputDecimalPoint = True
        Me.VistaBox1.fnInputMinus = False
        Me.VistaBox1.fnInputNumber = True
        Me.VistaBox1.fnInputPlus = False
        Me.VistaBox1.fnInputRequire = False
        Me.VistaBox1.fnSetBackColorChange = True
        Me.VistaBox1.fnSetEnterToTabTF = False
        Me.VistaBox1.fnTextDefault = ""
        Me.VistaBox1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.VistaBox1.Location = New System.Drawing.Point(136, 200)
        Me.VistaBox1.MaxLength = 10
        Me.VistaBox1.Name = "VistaBox1"
        Me.VistaBox1.Size = New System.Drawing.Size(56, 21)
        Me.VistaBox1.TabIndex = 12
        Me.VistaBox1.Text = "1.003"
        Me.VistaBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'VistaBox4
        '
        Me.VistaBox4.fnAutoTrimTF = True
        Me.VistaBox4.fnInputAutoComma = True
        Me.VistaBox4.fnInputDecimalPoint = True
        Me.VistaBox4.fnInputMinus = False
        Me.VistaBox4.fnInputNumber = True
        Me.VistaBox4.fnInputPlus = False
        Me.VistaBox4.fnInputRequire = False
        Me.VistaBox4.fnSetBackColorChange = True
        Me.VistaBox4.fnSetEnterToTabTF = False
        Me.VistaBox4.fnTextDefault = ""
        Me.VistaBox4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.VistaBox4.Location = New System.Drawing.Point(136, 232)
        Me.VistaBox4.MaxLength = 10
        Me.VistaBox4.Name = "VistaBox4"
        Me.VistaBox4.Size = New System.Drawing.Size(56, 21)
        Me.VistaBox4.TabIndex = 12
        Me.VistaBox4.Text = "0.65"
        Me.VistaBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCompanyPayRate
        '
        Me.txtCompanyPayRate.fnAutoTrimTF = True
        Me.txtCompanyPayRate.fnInputAutoComma = True
        Me.txtCompanyPayRate.fnInputDecimalPoint = True
        Me.txtCompanyPayRate.fnInputMinus = False
        Me.txtCompanyPayRate.fnInputNumber = True
        Me.txtCompanyPayRate.fnInputPlus = False
        Me.txtCompanyPayRate.fnInputRequire = False
        Me.txtCompanyPayRate.fnSetBackColorChange = True
        Me.txtCompanyPayRate.fnSetEnterToTabTF = False
        Me.txtCompanyPayRate.fnTextDefault = ""
        Me.txtCompanyPayRate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCompanyPayRate.Location = New System.Drawing.Point(136, 168)
        Me.txtCompanyPayRate.MaxLength = 10
        Me.txtCompanyPayRate.Name = "txtCompanyPayRate"
        Me.txtCompanyPayRate.Size = New System.Drawing.Size(56, 21)
        Me.txtCompanyPayRate.TabIndex = 12
        Me.txtCompanyPayRate.Text = "0.08358"
        Me.txtCompanyPayRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label17.Location = New System.Drawing.Point(192, 328)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 21)
        Me.Label17.TabIndex = 10
        Me.Label17.Text = "%"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label15.Location = New System.Drawing.Point(192, 296)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 21)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "%"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label21.Location = New System.Drawing.Point(192, 264)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(40, 21)
        Me.Label21.TabIndex = 10
        Me.Label21.Text = "%"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label13.Location = New System.Drawing.Point(192, 200)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 21)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "%"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label20.Location = New System.Drawing.Point(192, 232)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(40, 21)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = "%"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label9.Location = New System.Drawing.Point(192, 168)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 21)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "%"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label10.Location = New System.Drawing.Point(16, 136)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 21)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "노무비 회사부담금"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdoTax
        '
        Me.rdoTax.Controls.Add(Me.rdoTax_False)
        Me.rdoTax.Controls.Add(Me.rdoTax_True)
        Me.rdoTax.Location = New System.Drawing.Point(96, 104)
        Me.rdoTax.Name = "rdoTax"
        Me.rdoTax.Size = New System.Drawing.Size(144, 24)
        Me.rdoTax.TabIndex = 6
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
        Me.txtPriceShareRate.Location = New System.Drawing.Point(96, 72)
        Me.txtPriceShareRate.MaxLength = 10
        Me.txtPriceShareRate.Name = "txtPriceShareRate"
        Me.txtPriceShareRate.Size = New System.Drawing.Size(80, 21)
        Me.txtPriceShareRate.TabIndex = 3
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
        Me.txtPriceEtcRate.Location = New System.Drawing.Point(96, 40)
        Me.txtPriceEtcRate.MaxLength = 10
        Me.txtPriceEtcRate.Name = "txtPriceEtcRate"
        Me.txtPriceEtcRate.Size = New System.Drawing.Size(80, 21)
        Me.txtPriceEtcRate.TabIndex = 3
        Me.txtPriceEtcRate.Text = "3"
        Me.txtPriceEtcRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label2.Location = New System.Drawing.Point(184, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 21)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "%"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label1.Location = New System.Drawing.Point(184, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 21)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "%"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label4.Location = New System.Drawing.Point(32, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 21)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "판관비"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label16.Location = New System.Drawing.Point(16, 328)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 21)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "퇴직연금"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label14.Location = New System.Drawing.Point(16, 296)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 21)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "월/연차수당"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label19.Location = New System.Drawing.Point(16, 264)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 21)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "가사원 산재보험"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label12.Location = New System.Drawing.Point(16, 200)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 21)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "산재보험"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label18.Location = New System.Drawing.Point(16, 232)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 21)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "가사원 3대보험"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label11.Location = New System.Drawing.Point(16, 168)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 21)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "3대보험"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label3.Location = New System.Drawing.Point(32, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 21)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "부가세"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label8.Location = New System.Drawing.Point(32, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 21)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "공통비"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.btnOption1.TabIndex = 8
        Me.btnOption1.Text = " "
        Me.btnOption1.UseVisualStyleBackColor = False
        '
        'btnDefaultPriceInput
        '
        Me.btnDefaultPriceInput.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnDefaultPriceInput.fnSoftButton = True
        Me.btnDefaultPriceInput.Image = CType(resources.GetObject("btnDefaultPriceInput.Image"), System.Drawing.Image)
        Me.btnDefaultPriceInput.Location = New System.Drawing.Point(120, 8)
        Me.btnDefaultPriceInput.Name = "btnDefaultPriceInput"
        Me.btnDefaultPriceInput.SetImageXGap = 0
        Me.btnDefaultPriceInput.SetImageYGap = 0
        Me.btnDefaultPriceInput.SetXGap = 8
        Me.btnDefaultPriceInput.SetYGap = 0
        Me.btnDefaultPriceInput.Size = New System.Drawing.Size(96, 32)
        Me.btnDefaultPriceInput.TabIndex = 10
        Me.btnDefaultPriceInput.Text = "월급월마감"
        Me.btnDefaultPriceInput.UseVisualStyleBackColor = False
        '
        'BDoDate
        '
        Me.BDoDate.DataPropertyName = "DoDate"
        Me.BDoDate.HeaderText = "일자"
        Me.BDoDate.Name = "BDoDate"
        Me.BDoDate.ReadOnly = True
        '
        'PayCompany
        '
        Me.PayCompany.DataPropertyName = "PayCompany"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PayCompany.DefaultCellStyle = DataGridViewCellStyle9
        Me.PayCompany.HeaderText = "거래처"
        Me.PayCompany.Name = "PayCompany"
        Me.PayCompany.ReadOnly = True
        '
        'AccountName
        '
        Me.AccountName.DataPropertyName = "AccountName"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.AccountName.DefaultCellStyle = DataGridViewCellStyle10
        Me.AccountName.HeaderText = "수지항목"
        Me.AccountName.Name = "AccountName"
        Me.AccountName.ReadOnly = True
        Me.AccountName.Width = 150
        '
        'bDetailMemo
        '
        Me.bDetailMemo.DataPropertyName = "DetailMemo"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.bDetailMemo.DefaultCellStyle = DataGridViewCellStyle11
        Me.bDetailMemo.HeaderText = "내용"
        Me.bDetailMemo.Name = "bDetailMemo"
        Me.bDetailMemo.ReadOnly = True
        Me.bDetailMemo.Width = 80
        '
        'TypeText
        '
        Me.TypeText.DataPropertyName = "TypeText"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TypeText.DefaultCellStyle = DataGridViewCellStyle12
        Me.TypeText.HeaderText = "지불방법"
        Me.TypeText.Name = "TypeText"
        Me.TypeText.ReadOnly = True
        Me.TypeText.Width = 60
        '
        'ReceiptDivText
        '
        Me.ReceiptDivText.DataPropertyName = "ReceiptDivText"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ReceiptDivText.DefaultCellStyle = DataGridViewCellStyle13
        Me.ReceiptDivText.HeaderText = "증빙방법"
        Me.ReceiptDivText.Name = "ReceiptDivText"
        Me.ReceiptDivText.ReadOnly = True
        '
        'GoodsPrice
        '
        Me.GoodsPrice.DataPropertyName = "GoodsPrice"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N0"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.GoodsPrice.DefaultCellStyle = DataGridViewCellStyle14
        Me.GoodsPrice.HeaderText = "합계금액"
        Me.GoodsPrice.Name = "GoodsPrice"
        Me.GoodsPrice.ReadOnly = True
        '
        'GoodsPriceNon
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsPriceNon.DefaultCellStyle = DataGridViewCellStyle15
        Me.GoodsPriceNon.HeaderText = "공급금액"
        Me.GoodsPriceNon.Name = "GoodsPriceNon"
        '
        'GoodsTax
        '
        Me.GoodsTax.DataPropertyName = "GoodsTax"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GoodsTax.DefaultCellStyle = DataGridViewCellStyle16
        Me.GoodsTax.HeaderText = "부가세"
        Me.GoodsTax.Name = "GoodsTax"
        Me.GoodsTax.ReadOnly = True
        '
        'frmReportsList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1256, 666)
        Me.Controls.Add(Me.pnlOptionDetail1)
        Me.Name = "frmReportsList"
        Me.Text = "손익자료"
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
        Me.TabControl1.ResumeLayout(False)
        Me.tpSell.ResumeLayout(False)
        CType(Me.dgvSell, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSumA.ResumeLayout(False)
        Me.rdoSumA.ResumeLayout(False)
        Me.tpObtainA.ResumeLayout(False)
        CType(Me.dgvGoods, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpAttend.ResumeLayout(False)
        CType(Me.dgvAttend, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSumC.ResumeLayout(False)
        Me.rdoSumC.ResumeLayout(False)
        Me.tpObtainB.ResumeLayout(False)
        CType(Me.dgvPay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpStock.ResumeLayout(False)
        CType(Me.dgvStock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpClose.ResumeLayout(False)
        CType(Me.dgvClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSumF.ResumeLayout(False)
        Me.rdoSumF.ResumeLayout(False)
        Me.pnlOptionDetail1.ResumeLayout(False)
        Me.pnlOptionDetail1.PerformLayout()
        Me.rdoTax.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
