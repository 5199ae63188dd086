<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VistaCombo
    Inherits System.Windows.Forms.ComboBox

    Private Sub InitializeComponent()
        '
        'VistaCombo
        '
        Me.SuspendLayout()
        Me.DropDownHeight = 320
        Me.IntegralHeight = False
        Me.ResumeLayout(False)

    End Sub

End Class
