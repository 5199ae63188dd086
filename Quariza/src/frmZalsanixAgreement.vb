''' <summary>
''' Collects three separate consents (terms of service, privacy policy, anti-spam notice) before
''' sign-up continues. The icon-and-title constructor stores the program title, which the Load
''' handler inserts into the heading and the agreement checkbox text. Each view button opens its
''' page modally in a frmWebView, with the host taken from the TermsHost app setting. OK sets
''' DialogResult to OK only when all three boxes are checked.
''' </summary>
Public Class frmZalsanixAgreement

    ''' <summary>
    ''' Starts empty, so the parameterless constructor leaves labels showing only the Korean suffix
    ''' text.
    ''' </summary>
    Private strProgramTitle As String = ""

    Public Sub New()

        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.

    End Sub

    Public Sub New(iconProgram As Icon, ProgramTitle As String)
        MyBase.New()

        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        Me.Icon = iconProgram
        Me.ShowIcon = True
        strProgramTitle = ProgramTitle

    End Sub

    Private Sub frmZalsanixAgreement_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        lblTitle.Text = strProgramTitle + " 서비스 이용약관"
        chkAgree.Text = strProgramTitle + " 이용약관에 동의합니다."
    End Sub

    Private Sub btnViewAgree_Click(sender As System.Object, e As System.EventArgs) Handles btnViewAgree.Click
        ' The two-argument If uses the default host only when the TermsHost key is absent
        ' (Nothing).
        Dim fm As New frmWebView("이용약관", "http://" & If(System.Configuration.ConfigurationManager.AppSettings("TermsHost"), "www.terms-host.example") & "/Service/Agreement/agree.html", Me.Icon, False)
        fm.ShowDialog()
    End Sub

    Private Sub btnViewPolicy_Click(sender As System.Object, e As System.EventArgs) Handles btnViewPolicy.Click
        Dim fm As New frmWebView("개인정보취급방침", "http://" & If(System.Configuration.ConfigurationManager.AppSettings("TermsHost"), "www.terms-host.example") & "/Service/Agreement/policy.html", Me.Icon, False)
        fm.ShowDialog()
    End Sub

    Private Sub btnViewSpamDeny_Click(sender As System.Object, e As System.EventArgs) Handles btnViewSpamDeny.Click
        Dim fm As New frmWebView("불법스팸방지안내", "http://" & If(System.Configuration.ConfigurationManager.AppSettings("TermsHost"), "www.terms-host.example") & "/Service/Agreement/spamdeny.html", Me.Icon, False)
        fm.ShowDialog()
    End Sub

    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click
        ' Consents are checked in a fixed order, so only the first unchecked box is reported.
        If chkAgree.Checked = False Then
            MsgBox("회원 가입 진행을 위해서 이용약관에 동의하여야 합니다.", MsgBoxStyle.Exclamation)
        Else
            If chkPolicy.Checked = False Then
                MsgBox("회원 가입 진행을 위해서 개인정보수집방침에 동의하여야 합니다.", MsgBoxStyle.Exclamation)
            Else
                If chkSpamDeny.Checked = False Then
                    MsgBox("회원 가입 진행을 위해서 불법스팸방지안내에 동의하여야 합니다.", MsgBoxStyle.Exclamation)
                Else
                    ' This is the only path that signals acceptance to the caller.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub

End Class
