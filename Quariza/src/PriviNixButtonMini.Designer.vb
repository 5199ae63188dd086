<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriviNixButtonMini
    Inherits System.Windows.Forms.UserControl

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PriviNixButtonMini))
        Me.imgButtons = New System.Windows.Forms.ImageList(Me.components)
        Me.btnHiddenButton = New System.Windows.Forms.Button()
        Me.imgButtonsClick = New System.Windows.Forms.ImageList(Me.components)
        Me.imgButtonsOver = New System.Windows.Forms.ImageList(Me.components)
        Me.imgButtonsNo = New System.Windows.Forms.ImageList(Me.components)
        Me.btnFocus = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'imgButtons
        '
        Me.imgButtons.ImageStream = CType(resources.GetObject("imgButtons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgButtons.TransparentColor = System.Drawing.Color.Transparent
        Me.imgButtons.Images.SetKeyName(0, "")
        Me.imgButtons.Images.SetKeyName(1, "")
        Me.imgButtons.Images.SetKeyName(2, "")
        Me.imgButtons.Images.SetKeyName(3, "")
        Me.imgButtons.Images.SetKeyName(4, "")
        Me.imgButtons.Images.SetKeyName(5, "")
        Me.imgButtons.Images.SetKeyName(6, "")
        Me.imgButtons.Images.SetKeyName(7, "")
        Me.imgButtons.Images.SetKeyName(8, "")
        Me.imgButtons.Images.SetKeyName(9, "")
        Me.imgButtons.Images.SetKeyName(10, "")
        Me.imgButtons.Images.SetKeyName(11, "")
        Me.imgButtons.Images.SetKeyName(12, "")
        Me.imgButtons.Images.SetKeyName(13, "mbt_EWeek.gif")
        Me.imgButtons.Images.SetKeyName(14, "mbt_FMonth.gif")
        Me.imgButtons.Images.SetKeyName(15, "mbt_GOK.gif")
        Me.imgButtons.Images.SetKeyName(16, "mbt_HAdd.gif")
        Me.imgButtons.Images.SetKeyName(17, "mbt_IAll.gif")
        Me.imgButtons.Images.SetKeyName(18, "mbt_JOpen.gif")
        Me.imgButtons.Images.SetKeyName(19, "mbt_KClose.gif")
        Me.imgButtons.Images.SetKeyName(20, "mbt_LTerm.gif")
        Me.imgButtons.Images.SetKeyName(21, "mbt_MOneMonth.gif")
        Me.imgButtons.Images.SetKeyName(22, "mbt_NOption.gif")
        Me.imgButtons.Images.SetKeyName(23, "mbt_23_termday.png")
        '
        'btnHiddenButton
        '
        Me.btnHiddenButton.Location = New System.Drawing.Point(49, 0)
        Me.btnHiddenButton.Name = "btnHiddenButton"
        Me.btnHiddenButton.Size = New System.Drawing.Size(8, 8)
        Me.btnHiddenButton.TabIndex = 2
        Me.btnHiddenButton.Text = "Button1"
        Me.btnHiddenButton.UseVisualStyleBackColor = True
        '
        'imgButtonsClick
        '
        Me.imgButtonsClick.ImageStream = CType(resources.GetObject("imgButtonsClick.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgButtonsClick.TransparentColor = System.Drawing.Color.Transparent
        Me.imgButtonsClick.Images.SetKeyName(0, "")
        Me.imgButtonsClick.Images.SetKeyName(1, "")
        Me.imgButtonsClick.Images.SetKeyName(2, "")
        Me.imgButtonsClick.Images.SetKeyName(3, "")
        Me.imgButtonsClick.Images.SetKeyName(4, "")
        Me.imgButtonsClick.Images.SetKeyName(5, "")
        Me.imgButtonsClick.Images.SetKeyName(6, "")
        Me.imgButtonsClick.Images.SetKeyName(7, "")
        Me.imgButtonsClick.Images.SetKeyName(8, "")
        Me.imgButtonsClick.Images.SetKeyName(9, "")
        Me.imgButtonsClick.Images.SetKeyName(10, "")
        Me.imgButtonsClick.Images.SetKeyName(11, "")
        Me.imgButtonsClick.Images.SetKeyName(12, "")
        Me.imgButtonsClick.Images.SetKeyName(13, "mbt_EWeek_click.gif")
        Me.imgButtonsClick.Images.SetKeyName(14, "mbt_FMonth_click.gif")
        Me.imgButtonsClick.Images.SetKeyName(15, "mbt_GOK_click.gif")
        Me.imgButtonsClick.Images.SetKeyName(16, "mbt_HAdd_click.gif")
        Me.imgButtonsClick.Images.SetKeyName(17, "mbt_IAll_click.gif")
        Me.imgButtonsClick.Images.SetKeyName(18, "mbt_JOpen_click.gif")
        Me.imgButtonsClick.Images.SetKeyName(19, "mbt_KClose_click.gif")
        Me.imgButtonsClick.Images.SetKeyName(20, "mbt_LTerm_click.gif")
        Me.imgButtonsClick.Images.SetKeyName(21, "mbt_MOneMonth_click.gif")
        Me.imgButtonsClick.Images.SetKeyName(22, "mbt_NOption_click.gif")
        Me.imgButtonsClick.Images.SetKeyName(23, "mbt_23_termday_click.png")
        '
        'imgButtonsOver
        '
        Me.imgButtonsOver.ImageStream = CType(resources.GetObject("imgButtonsOver.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgButtonsOver.TransparentColor = System.Drawing.Color.Transparent
        Me.imgButtonsOver.Images.SetKeyName(0, "")
        Me.imgButtonsOver.Images.SetKeyName(1, "")
        Me.imgButtonsOver.Images.SetKeyName(2, "")
        Me.imgButtonsOver.Images.SetKeyName(3, "")
        Me.imgButtonsOver.Images.SetKeyName(4, "")
        Me.imgButtonsOver.Images.SetKeyName(5, "")
        Me.imgButtonsOver.Images.SetKeyName(6, "")
        Me.imgButtonsOver.Images.SetKeyName(7, "")
        Me.imgButtonsOver.Images.SetKeyName(8, "")
        Me.imgButtonsOver.Images.SetKeyName(9, "")
        Me.imgButtonsOver.Images.SetKeyName(10, "")
        Me.imgButtonsOver.Images.SetKeyName(11, "")
        Me.imgButtonsOver.Images.SetKeyName(12, "")
        Me.imgButtonsOver.Images.SetKeyName(13, "mbt_EWeek_over.gif")
        Me.imgButtonsOver.Images.SetKeyName(14, "mbt_FMonth_over.gif")
        Me.imgButtonsOver.Images.SetKeyName(15, "mbt_GOK_over.gif")
        Me.imgButtonsOver.Images.SetKeyName(16, "mbt_HAdd_over.gif")
        Me.imgButtonsOver.Images.SetKeyName(17, "mbt_IAll_over.gif")
        Me.imgButtonsOver.Images.SetKeyName(18, "mbt_JOpen_over.gif")
        Me.imgButtonsOver.Images.SetKeyName(19, "mbt_KClose_over.gif")
        Me.imgButtonsOver.Images.SetKeyName(20, "mbt_LTerm_over.gif")
        Me.imgButtonsOver.Images.SetKeyName(21, "mbt_MOneMonth_over.gif")
        Me.imgButtonsOver.Images.SetKeyName(22, "mbt_NOption_over.gif")
        Me.imgButtonsOver.Images.SetKeyName(23, "mbt_23_termday_over.png")
        '
        'imgButtonsNo
        '
        Me.imgButtonsNo.ImageStream = CType(resources.GetObject("imgButtonsNo.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgButtonsNo.TransparentColor = System.Drawing.Color.Transparent
        Me.imgButtonsNo.Images.SetKeyName(0, "")
        Me.imgButtonsNo.Images.SetKeyName(1, "")
        Me.imgButtonsNo.Images.SetKeyName(2, "")
        Me.imgButtonsNo.Images.SetKeyName(3, "")
        Me.imgButtonsNo.Images.SetKeyName(4, "")
        Me.imgButtonsNo.Images.SetKeyName(5, "")
        Me.imgButtonsNo.Images.SetKeyName(6, "")
        Me.imgButtonsNo.Images.SetKeyName(7, "")
        Me.imgButtonsNo.Images.SetKeyName(8, "")
        Me.imgButtonsNo.Images.SetKeyName(9, "")
        Me.imgButtonsNo.Images.SetKeyName(10, "")
        Me.imgButtonsNo.Images.SetKeyName(11, "")
        Me.imgButtonsNo.Images.SetKeyName(12, "")
        Me.imgButtonsNo.Images.SetKeyName(13, "mbt_EWeek_no.gif")
        Me.imgButtonsNo.Images.SetKeyName(14, "mbt_FMonth_no.gif")
        Me.imgButtonsNo.Images.SetKeyName(15, "mbt_GOK_no.gif")
        Me.imgButtonsNo.Images.SetKeyName(16, "mbt_HAdd_no.gif")
        Me.imgButtonsNo.Images.SetKeyName(17, "mbt_IAll_no.gif")
        Me.imgButtonsNo.Images.SetKeyName(18, "mbt_JOpen_no.gif")
        Me.imgButtonsNo.Images.SetKeyName(19, "mbt_KClose_no.gif")
        Me.imgButtonsNo.Images.SetKeyName(20, "mbt_LTerm_no.gif")
        Me.imgButtonsNo.Images.SetKeyName(21, "mbt_MOneMonth_no.gif")
        Me.imgButtonsNo.Images.SetKeyName(22, "mbt_NOption_no.gif")
        Me.imgButtonsNo.Images.SetKeyName(23, "mbt_23_termday_no.png")
        '
        'btnFocus
        '
        Me.btnFocus.BackColor = System.Drawing.Color.Transparent
        Me.btnFocus.Image = CType(resources.GetObject("btnFocus.Image"), System.Drawing.Image)
        Me.btnFocus.Location = New System.Drawing.Point(0, 0)
        Me.btnFocus.Name = "btnFocus"
        Me.btnFocus.Size = New System.Drawing.Size(40, 21)
        Me.btnFocus.TabIndex = 3
        Me.btnFocus.Text = " "
        Me.btnFocus.Visible = False
        '
        'PriviNixButtonMini
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.btnHiddenButton)
        Me.Controls.Add(Me.btnFocus)
        Me.Name = "PriviNixButtonMini"
        Me.Size = New System.Drawing.Size(40, 21)
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' 컨트롤 - 버턴이미지들
    ''' </summary>
    Friend WithEvents imgButtons As System.Windows.Forms.ImageList
    Friend WithEvents btnHiddenButton As System.Windows.Forms.Button
    ''' <summary>
    ''' 컨트롤 - 버턴이미지들 - 클릭
    ''' </summary>
    Friend WithEvents imgButtonsClick As System.Windows.Forms.ImageList
    ''' <summary>
    ''' 컨트롤 - 버턴이미지들 - 마우스올려놓음
    ''' </summary>
    Friend WithEvents imgButtonsOver As System.Windows.Forms.ImageList
    ''' <summary>
    ''' 컨트롤 - 버턴이미지들 - 미사용
    ''' </summary>
    Friend WithEvents imgButtonsNo As System.Windows.Forms.ImageList
    Friend WithEvents btnFocus As System.Windows.Forms.Label

End Class
