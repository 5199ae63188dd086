' Designer-generated part of a child form that declares its controls: a date-range picker, a grid
' with a checkbox column followed by many text columns, and a button. It also holds two
' edit-tracking fields and a goods search form that is created together with this form.
' Construction runs the field initializers first and then InitializeComponent, which builds and
' wires the declared controls. Dispose releases the designer's component container before handing
' off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuManager2
    Inherits ObmeVex.frm1MdiChildParentNew

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is true, which is the Dispose() path rather
        ' than finalization. The null check covers forms whose designer code never created a
        ' container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base form's cleanup happens whether or not this form released
        ' components.
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class attach to these controls, and the
    ''' attachments follow reassignment of the field.
    ''' </summary>
    Friend WithEvents dtpSearchDoDate As Quariza.PriviNixDateTermPicker
    Friend WithEvents dgvList As Quariza.VistaGrid
    Friend WithEvents btnBidDetailReg As Quariza.PriviNixButtonTop
    ''' <summary>
    ''' Each column field must keep the same name the designer code assigns. Renaming one here
    ''' without changing that code breaks the build of the partial class.
    ''' </summary>
    Friend WithEvents SelectTF As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DoDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimeDIvName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FoodDIvName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RecipeName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BidGoodsName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ServingCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsCountOne As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BidGoodsStd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Unit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BidGoodsMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsCountServing As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPriceShowOrg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPriceOrg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReserveDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsStd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitExchangeText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsCountExchange As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPriceShow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrderTF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrderTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DetailMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrderDDay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrderDTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PointOrderTF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrderAbleTF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimeDivIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FoodDivIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitExchangeX As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitExchangeD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MenuIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DetailIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RecipeIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RecipeDetailIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RecipeDetailIdx2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EstimateDateIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EstimateIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EstimateDetailIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ObtainDateIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ObtainIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ObtainDetailIdx As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Both fields live at form level, so a value set in one event handler is still visible in
    ''' another. Before any edit they start as False and an empty string.
    ''' </summary>
    Dim blnBeginEditTF As Boolean = False
    Dim strBeginText As String = ""

    ''' <summary>
    ''' The field initializer runs during construction, after the base constructor and before
    ''' InitializeComponent, so each frmMenuManager2 gets its own frmGoodsSearch. That same instance
    ''' is kept until this field is reassigned.
    ''' </summary>
    Dim frm As frmGoodsSearch = New frmGoodsSearch("", Now, 100000, "A", False, False, False, False, False, Nothing, "")

    ''' <summary>
    ''' InitializeComponent must run here, because until it does, the WithEvents control fields
    ''' above are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
