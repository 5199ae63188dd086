''' <summary>
''' Notice shown before a message goes to several recipients without the advert mark: under the
''' information-network law an advert must say so. OK sends the message as it is (it is no advert);
''' Cancel goes back to frmSmsSend, which then offers to mark it as an advert.
''' </summary>
Public Class frmSmsNotice

    Public Sub New(ByVal ico As Icon)

        ' 이 호출은 디자이너에서 필요합니다.
        InitializeComponent()

        ' InitializeComponent()를 호출한 다음에 초기화 코드를 추가하십시오.
        If ico IsNot Nothing Then Me.Icon = ico
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
