' Declares the grid columns and the private fields for the reports list, a partial class that
' derives from frm1MdiChildParentNew and carries the designer-generated attribute. Each column is
' a WithEvents field, so any method with a Handles clause naming one of them gets that column's
' events, and assigning a new object to the field moves those handlers to the new object. The
' columns fall into groups by name prefix (att, F, chA, and a last group with no shared prefix). A
' Boolean, a String and two Date fields follow as per-instance state.
Imports Quariza.Functions

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmReportsList : Inherits ObmeVex.frm1MdiChildParentNew

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The att group holds text columns, one per field. Each is Friend, so code elsewhere in the
    ''' same assembly can reach it and change its settings.
    ''' </summary>
    Friend WithEvents attGoodsPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents attPriceRate1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents attPriceRate2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents attPriceRate5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents attPriceRate6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents attPriceSum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents attEtcMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' FSelectTF is the only check box column in the class. Every other column here is a text box
    ''' column, so any per-row toggle in these grids has to come from this column.
    ''' </summary>
    Friend WithEvents FSelectTF As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' The rest of the F group are text columns. They run from FDoDate through FTaxIdx, and the
    ''' last several carry an Idx suffix.
    ''' </summary>
    Friend WithEvents FDoDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FCompanyNickName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FTimeDIvName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FGoodsCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FGoodsPriceShow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FGoodsTaxNonOut As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FGoodsTaxOut As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FGoodsPriceOut As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FEtcMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FDetailMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FSendTF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FRegDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FMemberIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FTimeDivIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FStoreIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FOutputDateIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FOutputIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FOutputDetailIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FTaxDateIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FTaxIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Across the chA group, most value columns sit next to a column of the same name with a Rate
    ''' suffix. chADoDate, chAPriceSell, chAStockPrice and chAPriceSum have no Rate partner, so code
    ''' that walks these columns in pairs must skip them.
    ''' </summary>
    Friend WithEvents chADoDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAPriceSell As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAPriceBuy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAPriceBuyRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAStockPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAPriceBuyTot As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAPriceBuyTotRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAPriceAttend As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAPriceAttendRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAPriceAttendVat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAPriceAttendVatRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAPriceBuyB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAPriceBuyBRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAPriceABC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAPriceABCRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAPriceEtc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAPriceEtcRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAPriceShare As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAPriceShareRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAPriceMargin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAPriceMarginRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chAPriceSum As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The last group mixes a BDoDate column, which uses an upper-case prefix, with bDetailMemo,
    ''' which uses a lower-case one. The remaining columns in this group have no prefix.
    ''' </summary>
    Friend WithEvents BDoDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PayCompany As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bDetailMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReceiptDivText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPriceNon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsTax As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form. Until they are assigned, the
    ''' Boolean is False and the String is Nothing, so any code that reads strBeginText first must
    ''' allow for Nothing.
    ''' </summary>
    Dim blnBeginEditTF As Boolean
    Dim strBeginText As String
    ''' <summary>
    ''' A Date field that has never been assigned holds Date.MinValue. Code that reads these two
    ''' fields before setting them therefore gets that value instead of a real range boundary.
    ''' </summary>
    Dim dtTargetStart As Date
    Dim dtTargetEnd As Date
End Class
