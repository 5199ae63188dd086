''' <summary>
''' Sets an OK dialog result when txtOrderTitle passes fnValidCheck; if the check returns False, the
''' form stays open.
''' </summary>
Public Class frmEstimateRegTitle

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If txtOrderTitle.fnValidCheck("발주제목을", 0, 0) = False Then Return
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

End Class
