''' <summary>
''' Checks the login routine against a seeded "demo" account: a correct login fills the shared
''' session values for user and company, and a wrong password returns False and shows the code's
''' message.
''' </summary>
Public Class SessionTests

    <Fact>
    Public Sub SeededUserLogsInAndTheSessionHoldsTheCompany()
        Assert.True(LogIn())
        Assert.Equal("demo", VAR_USER_ID)
        Assert.NotEqual("", VAR_COMPANY_KEY)
        Assert.NotEqual("", VAR_COMPANY_TITLE)
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefusedWithTheCodesMessage()
        Dim lstSeen = Answer(DialogResult.OK)
        Assert.False(LogIn("demo", "wrong"))
        Assert.Contains(lstSeen, Function(s) s.Contains("비밀번호가 맞지 않습니다"))
    End Sub

End Class
