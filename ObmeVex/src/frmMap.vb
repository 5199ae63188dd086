Public Class frmMap
    Private strAddress As String = ""
    Sub New(Optional ByVal Address As String = "")
        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하십시오.
        strAddress = Address
    End Sub
    Private Sub frmMap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The address is URL-encoded for the query, so an empty address sends an empty query.
        WebBrowser1.Navigate("http://map.naver.com/?query=" + Quariza.DF.fnEncodingChageURLto(strAddress))
    End Sub
End Class
