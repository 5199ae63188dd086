''' <summary>
''' The community board (커뮤니티: frmCommunityList, frmArticleView, frmArticleWrite) as user board13 (user 1301)
''' runs it. Each test writes the articles it reads or changes; board13's own articles go first.
''' </summary>
Public Class CommunityTests

    Private Shared Sub LogInClean()
        Assert.True(LogIn("board13", "demo1234"))
        ' Rows are removed outright rather than flagged with DeleteTF, so a title added in an
        ' earlier run cannot match AddArticle's MAX(ArticleIdx) lookup or the title lookups in
        ' later tests.
        StandInDb.Query("DELETE FROM CRM_FoodAdDB.TB_Board_Article WHERE UserIdx = 1301")
    End Sub

    ''' <summary>An article of board13 written at the given time; returns its number.</summary>
    Private Shared Function AddArticle(strBoardCode As String, strTitle As String, dtReg As Date) As Integer
        ' RegDate is written as yyyy-MM-dd HH:mm:ss from dtReg, so a back-dated article (three
        ' months back) is stored with that date and falls outside the list's recent window.
        StandInDb.Query("INSERT INTO CRM_FoodAdDB.TB_Board_Article (BoardCode, ArticleTitle, ArticleContents, AuthorName, AuthorCompany, " &
                        "CompanyKey, UserIdx, RegDate) VALUES ('" & strBoardCode & "', '" & strTitle & "', '본문입니다', '박게시', '게시중학교', '" &
                        VAR_COMPANY_KEY & "', 1301, '" & dtReg.ToString("yyyy-MM-dd HH:mm:ss") & "')")
        ' The number is read back as the largest ArticleIdx with this user and title; LogInClean
        ' has just cleared user 1301's rows, so within one test this is the row just inserted.
        Return CInt(StandInDb.Scalar("SELECT MAX(ArticleIdx) FROM CRM_FoodAdDB.TB_Board_Article WHERE UserIdx = 1301 AND ArticleTitle = '" & strTitle & "'"))
    End Function

    Private Shared Function Titles(frm As frmCommunityList) As List(Of String)
        Return Find(Of ListView)(frm, "lvArticle").Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToList()
    End Function

    <Fact>
    Public Sub ListShowsTheBoardsAndTheLastTwoMonthsOfAllOrOneBoard()
        LogInClean()
        AddArticle("FREE", "자유 새 글", Now)
        AddArticle("FREE", "자유 지난 글", Now.AddMonths(-3))
        Using frm As New frmCommunityList
            frm.Show()
            Dim lvBoard = Find(Of ListView)(frm, "lvBoard")
            ' Entry 0 shows every board, and entries 1 and 2 are the two boards; the indices
            ' clicked below rely on this order.
            Assert.Equal({"전체 글 보기", "자유게시판", "급식정보"}, lvBoard.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
            Assert.Contains("[자유게시판] 자유 새 글", Titles(frm))
            Assert.DoesNotContain("[자유게시판] 자유 지난 글", Titles(frm))

            ' Selecting an item reloads lvArticle, so Titles is read again after each selection;
            ' item 2 is 급식정보, which must not show the FREE article.
            lvBoard.Items(2).Selected = True
            Assert.DoesNotContain(Titles(frm), Function(s) s.Contains("자유 새 글"))
            lvBoard.Items(1).Selected = True
            Assert.Contains("자유 새 글", Titles(frm))
        End Using
    End Sub

    <Fact>
    Public Sub WriteRefusesAnEmptyTitleOrBodyAndSavesWithTheAuthorHidden()
        LogInClean()
        Using frm As New frmArticleWrite(0)
            frm.Show()
            ' Answer arms a reply for the next message box and collects its text; it is armed
            ' again before each click so each list holds only that click's message. The title is
            ' checked before the body.
            Dim lstSeen = Answer(DialogResult.OK)
            Find(Of Button)(frm, "btnOK").PerformClick()
            Assert.Contains(lstSeen, Function(s) s.Contains("제목을 입력하여 주세요"))
            Find(Of Control)(frm, "txtArticleTitle").Text = "새 글 시험"
            lstSeen = Answer(DialogResult.OK)
            Find(Of Button)(frm, "btnOK").PerformClick()
            Assert.Contains(lstSeen, Function(s) s.Contains("내용을 입력하여 주세요"))

            Find(Of Control)(frm, "txtArticleContents").Text = "새 글의 본문"
            ' The board is chosen by its code, FREE, which is the value read back from BoardCode
            ' below.
            DF.fnSetComboIdx(Find(Of ComboBox)(frm, "cboBoardCode"), "FREE")
            Find(Of CheckBox)(frm, "chkAuthorHideTF").Checked = True
            Find(Of Button)(frm, "btnOK").PerformClick()
            Assert.Equal(DialogResult.OK, frm.DialogResult)
        End Using
        ' Rows(0) throws if the save wrote no row, so a missing article fails here rather than at
        ' the value checks.
        Dim dt = StandInDb.Query("SELECT BoardCode, ArticleContents, AuthorHideTF FROM CRM_FoodAdDB.TB_Board_Article WHERE UserIdx = 1301 AND ArticleTitle = '새 글 시험'")
        Assert.Equal("FREE", CStr(dt.Rows(0)("BoardCode")))
        Assert.Equal("새 글의 본문", CStr(dt.Rows(0)("ArticleContents")))
        Assert.True(CBool(dt.Rows(0)("AuthorHideTF")))
    End Sub

    <Fact>
    Public Sub ReadingShowsTheArticleCountsTheReadAndOffersEditToItsAuthor()
        LogInClean()
        Dim intIdx = AddArticle("INFO", "읽을 글", Now)
        Using frm As New frmArticleView(intIdx)
            frm.Show()
            Assert.Equal("[급식정보] 읽을 글", Find(Of Label)(frm, "txtArticleTitle").Text)
            Assert.Equal("본문입니다", Find(Of Control)(frm, "txtArticleContents").Text)
            ' The freshly added row has never been read, so the one view opened here must show 1.
            Assert.Equal("1", Find(Of Label)(frm, "txtReadCount").Text)
            ' The logged-in user wrote this article, so the modify button shows and btnPolice
            ' stays hidden.
            Assert.True(Find(Of Button)(frm, "btnArticleModify").Visible)
            Assert.False(Find(Of Button)(frm, "btnPolice").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub EditingOwnArticleSavesTheNewText()
        LogInClean()
        Dim intIdx = AddArticle("INFO", "고칠 글", Now)
        Using frm As New frmArticleWrite(intIdx)
            frm.Show()
            Assert.Equal("고칠 글", Find(Of Control)(frm, "txtArticleTitle").Text)
            Find(Of Control)(frm, "txtArticleTitle").Text = "고친 글"
            Find(Of Button)(frm, "btnOK").PerformClick()
            Assert.Equal(DialogResult.OK, frm.DialogResult)
        End Using
        Assert.Equal("고친 글", CStr(StandInDb.Scalar("SELECT ArticleTitle FROM CRM_FoodAdDB.TB_Board_Article WHERE ArticleIdx = " & intIdx)))
    End Sub

    <Fact>
    Public Sub DeletingOwnArticleTakesItOffTheBoard()
        LogInClean()
        Dim intIdx = AddArticle("INFO", "지울 글", Now)
        Using frm As New frmArticleView(intIdx)
            frm.Show()
            ' The remove button asks for confirmation first, so Yes is armed before the click.
            Answer(DialogResult.Yes)
            Find(Of Button)(frm, "btnArticleRemove").PerformClick()
        End Using
        ' Deletion may leave the row in place; the check is only that no row with this number
        ' still has DeleteTF = 0.
        Assert.Equal(0, CInt(StandInDb.Scalar("SELECT COUNT(*) FROM CRM_FoodAdDB.TB_Board_Article WHERE ArticleIdx = " & intIdx & " AND DeleteTF = 0")))
    End Sub

    <Fact>
    Public Sub TheBoardsNoteButtonOpensTheNoteBox()
        ' LogInClean is not used because this test writes no article.
        Assert.True(LogIn("board13", "demo1234"))
        Dim strOpened As String = ""
        Using frm As New frmCommunityList
            frm.Show()
            ' The callback records the type name of the window that opens, and Cancel closes it so
            ' the click returns.
            Answer(DialogResult.Cancel, Sub(f) strOpened = f.GetType().Name)
            Find(Of Button)(frm, "btnParentPrint").PerformClick()
        End Using
        Assert.Equal("frmNoteMsgList", strOpened)
    End Sub

End Class
