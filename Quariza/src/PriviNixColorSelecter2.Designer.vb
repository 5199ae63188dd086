<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriviNixColorSelecter2
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PriviNixColorSelecter2))
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.pnColor = New System.Windows.Forms.Panel()
        Me.imgColorDiv = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnItem = New Quariza.PriviNixButtonTop()
        Me.SuspendLayout()
        '
        'pnColor
        '
        Me.pnColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnColor.BackColor = System.Drawing.SystemColors.WindowText
        Me.pnColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnColor.Location = New System.Drawing.Point(4, 16)
        Me.pnColor.Name = "pnColor"
        Me.pnColor.Size = New System.Drawing.Size(24, 4)
        Me.pnColor.TabIndex = 1
        '
        'imgColorDiv
        '
        Me.imgColorDiv.ImageStream = CType(resources.GetObject("imgColorDiv.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgColorDiv.TransparentColor = System.Drawing.Color.Transparent
        Me.imgColorDiv.Images.SetKeyName(0, "col_back.png")
        Me.imgColorDiv.Images.SetKeyName(1, "col_fore.png")
        '
        'btnItem
        '
        Me.btnItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnItem.fnSoftButton = False
        Me.btnItem.ImageIndex = 1
        Me.btnItem.ImageList = Me.imgColorDiv
        Me.btnItem.Location = New System.Drawing.Point(0, 0)
        Me.btnItem.Name = "btnItem"
        Me.btnItem.SetImageXGap = 0
        Me.btnItem.SetImageYGap = 0
        Me.btnItem.SetXGap = 0
        Me.btnItem.SetYGap = 0
        Me.btnItem.Size = New System.Drawing.Size(32, 24)
        Me.btnItem.TabIndex = 0
        Me.btnItem.Text = " "
        Me.ToolTip1.SetToolTip(Me.btnItem, "글자색")
        Me.btnItem.UseVisualStyleBackColor = True
        '
        'PriviNixColorSelecter2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.pnColor)
        Me.Controls.Add(Me.btnItem)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "PriviNixColorSelecter2"
        Me.Size = New System.Drawing.Size(32, 24)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents pnColor As System.Windows.Forms.Panel
    Friend WithEvents btnItem As Quariza.PriviNixButtonTop
    Public WithEvents imgColorDiv As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
