Public Class clDottedLine

    Public Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출뒤에 초기화 코드를 추가하세요.

    End Sub

    Private Sub clDottedLine_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TabStop = False
    End Sub

    Private Sub clDottedLine_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Me.Size = New Size(Me.Size.Width, 9)
    End Sub
End Class
