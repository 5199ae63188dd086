' Modal dialog that reports acceptance through its DialogResult when the OK button is clicked.
Imports Quariza.Function
Imports Quariza.DataControl
Imports Quariza.DataControlQuery
Imports Quariza.UserFunction
Imports Quariza.UserDialog
Imports Quariza.My.Resources

Public Class frmSelectDate

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' On a form shown with ShowDialog, setting this also closes it.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
