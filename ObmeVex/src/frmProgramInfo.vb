''' <summary>
''' Information dialog: on load it shows the product name followed by the application's version, two
''' buttons each pass a fixed web address to Quariza.DF.fnViewWebPage, and a close button dismisses
''' the form.
''' </summary>
Public Class frmProgramInfo

    Private Sub frmProgramInfo_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The version string is appended with no separator, so the label shows the name
        ' immediately followed by the version.
        lblProgramName.Text = "두탑Order Ver" & Application.ProductVersion
    End Sub

    Private Sub frmProgramInfo_Click(sender As Object, e As EventArgs) Handles Me.Click

    End Sub

    Private Sub btnHomepage_Click(sender As Object, e As EventArgs) Handles btnHomepage.Click
        Quariza.DF.fnViewWebPage("http://www.softwarehouse.example")
    End Sub

    Private Sub btnWelderoHomepage_Click(sender As Object, e As EventArgs) Handles btnWelderoHomepage.Click
        Quariza.DF.fnViewWebPage("http://www.erppartner.example")
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        '현재 창 닫기
        Me.Close()
    End Sub
End Class
