<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class VistaGrid
    Inherits System.Windows.Forms.DataGridView

    'UserControl은 구성 요소 목록을 정리하는 Dispose 메서드를 재정의합니다.
    ''' <summary>
    ''' 사용된 자원을 비운다, 종료자 오버라이드
    ''' </summary>
    ''' <param name="disposing">관리 리소스 해제여부 설정, 종료자에서 호출되면 운영 리소스만 해제한다.</param>
    ''' <remarks></remarks>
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

    'Use Windows Form 디자이너를 사용하여 수정합니다.
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PopMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemLine1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemLine2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemLine3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopMenu.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PopMenu
        '
        Me.PopMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemTop, Me.MenuItemLine1, Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItemLine2, Me.MenuItem4, Me.MenuItem5, Me.MenuItem7, Me.MenuItemLine3, Me.MenuItem6})
        Me.PopMenu.Name = "PopMenu"
        Me.PopMenu.Size = New System.Drawing.Size(278, 198)
        '
        'MenuItemTop
        '
        Me.MenuItemTop.Name = "MenuItemTop"
        Me.MenuItemTop.Size = New System.Drawing.Size(277, 22)
        Me.MenuItemTop.Text = "전체: 1,000,000건, 선택: 1,000,000건"
        '
        'MenuItemLine1
        '
        Me.MenuItemLine1.Name = "MenuItemLine1"
        Me.MenuItemLine1.Size = New System.Drawing.Size(274, 6)
        '
        'MenuItem1
        '
        Me.MenuItem1.Name = "MenuItem1"
        Me.MenuItem1.Size = New System.Drawing.Size(277, 22)
        Me.MenuItem1.Text = "전체 선택"
        '
        'MenuItem2
        '
        Me.MenuItem2.Name = "MenuItem2"
        Me.MenuItem2.Size = New System.Drawing.Size(277, 22)
        Me.MenuItem2.Text = "선택 해제"
        '
        'MenuItem3
        '
        Me.MenuItem3.Name = "MenuItem3"
        Me.MenuItem3.Size = New System.Drawing.Size(277, 22)
        Me.MenuItem3.Text = "선택 반전"
        '
        'MenuItemLine2
        '
        Me.MenuItemLine2.Name = "MenuItemLine2"
        Me.MenuItemLine2.Size = New System.Drawing.Size(274, 6)
        '
        'MenuItem4
        '
        Me.MenuItem4.Name = "MenuItem4"
        Me.MenuItem4.Size = New System.Drawing.Size(277, 22)
        Me.MenuItem4.Text = "숨기기"
        '
        'MenuItem5
        '
        Me.MenuItem5.Name = "MenuItem5"
        Me.MenuItem5.Size = New System.Drawing.Size(277, 22)
        Me.MenuItem5.Text = "찾기(Ctrl+F)"
        '
        'MenuItemLine3
        '
        Me.MenuItemLine3.Name = "MenuItemLine3"
        Me.MenuItemLine3.Size = New System.Drawing.Size(274, 6)
        '
        'MenuItem6
        '
        Me.MenuItem6.Name = "MenuItem6"
        Me.MenuItem6.Size = New System.Drawing.Size(277, 22)
        Me.MenuItem6.Text = "컬럼설정"
        '
        'MenuItem7
        '
        Me.MenuItem7.Name = "MenuItem7"
        Me.MenuItem7.Size = New System.Drawing.Size(277, 22)
        Me.MenuItem7.Text = "바꾸기(Ctrl+H)"
        '
        'dgvList
        '
        Me.AllowUserToDeleteRows = False
        Me.AllowUserToOrderColumns = True
        Me.AllowUserToResizeRows = False
        Me.AutoGenerateColumns = False
        Me.BackgroundColor = System.Drawing.Color.White
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.ColumnHeadersHeight = 24
        Me.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DefaultCellStyle = DataGridViewCellStyle2
        Me.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Name = "dgvList"
        Me.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.RowHeadersVisible = False
        Me.RowHeadersWidth = 32
        Me.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.RowTemplate.Height = 23
        Me.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ShowCellErrors = False
        Me.ShowEditingIcon = False
        Me.ShowRowErrors = False
        Me.PopMenu.ResumeLayout(False)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#Region " 메뉴 정의"
    Friend WithEvents MenuItem1 As New System.Windows.Forms.ToolStripMenuItem("전체 선택")
    Friend WithEvents MenuItem2 As New System.Windows.Forms.ToolStripMenuItem("선택 해제")
    Friend WithEvents MenuItem3 As New System.Windows.Forms.ToolStripMenuItem("선택 반전")
    Friend WithEvents MenuItem4 As New System.Windows.Forms.ToolStripMenuItem("숨기기")
    Friend WithEvents MenuItem6 As New System.Windows.Forms.ToolStripMenuItem("컬럼설정")
    Friend WithEvents PopMenu As New System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemTop As New System.Windows.Forms.ToolStripMenuItem("전체: 1,000,000건, 선택: 1,000,000건")
    Friend WithEvents MenuItemLine1 As New System.Windows.Forms.ToolStripSeparator()
    Friend WithEvents MenuItemLine2 As New System.Windows.Forms.ToolStripSeparator()
    Friend WithEvents MenuItemLine3 As New System.Windows.Forms.ToolStripSeparator()
#End Region
    Friend WithEvents MenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MenuItem7 As System.Windows.Forms.ToolStripMenuItem

End Class
