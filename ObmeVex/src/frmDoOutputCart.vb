' Defines the designer-managed half of a partial form class derived from frm1MdiChildParentNew,
' declaring the grid's text-column fields and two private fields: a DataTable and a Boolean flag
' that starts True. The constructor calls InitializeComponent before returning the instance.
' Dispose frees the components container only when disposing explicitly, then always defers to the
' base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDoOutputCart
    Inherits frm1MdiChildParentNew

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets other code in the class attach Handles clauses to these columns' events, and
    ''' Friend exposes them across the assembly.
    ''' </summary>
    Friend WithEvents OrderDTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PointOrderTF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TargetName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SchoolNickName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EstimateTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EtcMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RegDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SchoolTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Explain1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrderCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StoreIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ObtainIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DetailIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DetailIdxPre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModifyOrderTF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsCode As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Created with each form instance, this table starts with no columns or rows.
    ''' </summary>
    Private dtCart As New DataTable
    Private blnAutoObtainTF As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose and is skipped when it was never
        ' created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether or not disposing is True, so the inherited form always gets
        ' its own cleanup.
        MyBase.Dispose(disposing)
    End Sub
End Class
