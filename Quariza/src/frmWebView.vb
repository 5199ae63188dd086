''' <summary>
''' Modal form that shows one URL in an embedded WebBrowser. A constructor stores the caption, the
''' address and whether an external-browser button is allowed, and the Load handler then applies the
''' caption, navigates and reveals btnOk if the flag is set. The second constructor also replaces
''' the window icon when one is given. Clicking btnOk opens the same stored address through
''' DF.fnViewWebPage.
''' </summary>
Public Class frmWebView
    Inherits Quariza.frm0ParentsShowDialog


    Private strFormName As String = ""
    Private strUrl As String = ""
    Private blnOtherBrowserTF As Boolean = False

    Public Sub New(ByVal InFormName As String, ByVal InUrl As String, Optional ByVal OtherBrowserTF As Boolean = False)
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()
        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        strFormName = InFormName
        strUrl = InUrl
        blnOtherBrowserTF = OtherBrowserTF
    End Sub

    Public Sub New(ByVal InFormName As String, ByVal InUrl As String, ByVal iconProgram As System.Drawing.Icon, Optional ByVal OtherBrowserTF As Boolean = False)
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()
        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        strFormName = InFormName
        strUrl = InUrl

        If Not iconProgram Is Nothing Then
            Me.Icon = iconProgram
            Me.ShowIcon = True
        End If
        blnOtherBrowserTF = OtherBrowserTF
    End Sub

    Private Sub frmWebView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = strFormName
        Me.WebBrowser1.Navigate(strUrl)
        If blnOtherBrowserTF = True Then
            btnOk.Visible = True
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If blnOtherBrowserTF = True Then
            Call DF.fnViewWebPage(strUrl)
        End If
    End Sub

End Class
