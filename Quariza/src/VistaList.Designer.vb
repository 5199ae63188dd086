<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class VistaList
    Inherits ListView

    Private components As System.ComponentModel.IContainer
    Friend WithEvents imgIcon As System.Windows.Forms.ImageList

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VistaList))
        Me.imgIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'imgIcon
        '
        Me.imgIcon.ImageStream = CType(resources.GetObject("imgIcon.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgIcon.TransparentColor = System.Drawing.Color.Transparent
        Me.imgIcon.Images.SetKeyName(0, "imgList20.png")
        Me.ResumeLayout(False)

    End Sub

End Class
