<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VistaBox
    Inherits System.Windows.Forms.TextBox

    Private components As System.ComponentModel.IContainer

    Friend WithEvents imgCross As System.Windows.Forms.ImageList

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VistaBox))
        Me.imgCross = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'imgCross
        '
        Me.imgCross.ImageStream = CType(resources.GetObject("imgCross.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgCross.TransparentColor = System.Drawing.Color.Transparent
        Me.imgCross.Images.SetKeyName(0, "ic_cross.png")
        Me.ResumeLayout(False)

    End Sub

End Class
