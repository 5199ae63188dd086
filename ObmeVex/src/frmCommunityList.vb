' Lists community board articles. On load it sets the date filter to start two months back, fills
' the board list and then loads articles. Choosing a board sets strBoardCode and reloads articles
' filtered by board, date range and keyword. Choosing an article stores its index, which the
' detail view uses on double-click or the detail button. Both list loaders write to the shared
' dtDataTable, so each must finish reading it before the other runs.
Imports System.Windows.Forms
Imports System.Windows.Forms.ListViewItem
Imports System.Data.SqlClient
Imports Quariza

Public Class frmCommunityList

    ''' <summary>
    ''' Board filter for the article query; empty means the "all articles" entry, so every board is
    ''' included.
    ''' </summary>
    Private strBoardCode As String = ""
    ''' <summary>
    ''' Index of the selected article; 0 means nothing is selected, and sbArticleDetail refuses to
    ''' open a view then.
    ''' </summary>
    Private intArticleIdx As Integer = 0

    Private Sub frmCommunityList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The end date is left to the picker; only the start moves, giving a window that starts
        ' two months before today.
        dtpDate.fnSetStartDate = Now.AddMonths(-2)


        ' Boards load first because selecting the first board entry sets strBoardCode before
        ' articles are queried.
        updatelist_board()
        updatelist_user()
        updatelist_article()

    End Sub

    ''' <summary>
    ''' Fills lvBoard with one fixed "all articles" entry followed by one entry per visible board
    ''' from the stored procedure.
    ''' </summary>
    Private Sub updatelist_board()

        Try

            Me.Cursor = Cursors.WaitCursor
            dtDataTable = fnGetExecProcSELECT(Me.Text, _
                                       "CRM_BradeZoDB..USP_Def_Board_SELECT", _
                                       New SqlParameter("@ErpVisibleTF", 1))
            lvBoard.BeginUpdate()
            lvBoard.Items.Clear()

            'lvBoard
            Dim lvItem As ListViewItem

            lvItem = lvBoard.Items.Add("전체 글 보기", 0)
            lvItem.UseItemStyleForSubItems = False
            ' A MyCode tag with no row has no BoardCode, so lvBoard_SelectedIndexChanged resolves
            ' it to an empty board filter.
            lvItem.Tag = New MyCode("")
            lvItem = Nothing


            If dtDataTable.Rows.Count > 0 Then

                For Each drDataRow As DataRow In dtDataTable.Rows

                    lvItem = lvBoard.Items.Add(drDataRow("BoardName").ToString, 0)
                    lvItem.UseItemStyleForSubItems = False
                    lvItem.Tag = New MyCode("", drDataRow)
                    lvItem = Nothing

                Next

            End If

            ' Index 0 always exists because the fixed entry is added before the loop. Selecting it
            ' can raise SelectedIndexChanged, which reloads articles.
            lvBoard.Items(0).Selected = True

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
            lvBoard.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Queries articles for the current board, date range and keyword, and rebuilds lvArticle with
    ''' one row per article.
    ''' </summary>
    Private Sub updatelist_article()
        Try

            Me.Cursor = Cursors.WaitCursor
            dtDataTable = fnGetExecProcSELECT(Me.Text, _
                                       "CRM_BradeZoDB..USP_Board_Article_SELECT", _
                                       New SqlClient.SqlParameter("@BoardCode", strBoardCode), _
                                       New SqlClient.SqlParameter("@ErpVisibleTF", 1), _
                                       New SqlClient.SqlParameter("@StartDate", dtpDate.fnGetStartDate), _
                                       New SqlClient.SqlParameter("@EndDate", dtpDate.fnGetEndDate), _
                                       New SqlClient.SqlParameter("@Keyword", txtKeyword.Text))

            lvArticle.BeginUpdate()
            lvArticle.Items.Clear()
            Dim strTitleDisplay As String = ""

            If dtDataTable.Rows.Count > 0 Then

                For Each drDataRow As DataRow In dtDataTable.Rows

                    Dim lvItem As ListViewItem

                    ' The article index is the item text, and the full row is kept in the Tag for
                    ' lvArticle_SelectedIndexChanged to read.
                    lvItem = lvArticle.Items.Add(drDataRow("ArticleIdx").ToString, 0)
                    lvItem.UseItemStyleForSubItems = False

                    lvItem.Tag = New MyCode("", drDataRow)

                    ' In the all-boards view, titles get their board name as a prefix. For
                    ' example, board "Notice" with title "Hello" shows "[Notice] Hello".
                    If strBoardCode.Length = 0 Then
                        strTitleDisplay = "[" & drDataRow("BoardName").ToString & "] " & drDataRow("ArticleTitle").ToString
                    Else
                        strTitleDisplay = drDataRow("ArticleTitle").ToString

                    End If

                    lvItem.SubItems.Add(strTitleDisplay)

                    lvItem.SubItems.Add(Quariza.DF.fnFormatComma(drDataRow("CommentCount"), 2))
                    lvItem.SubItems.Add(drDataRow("AuthorName").ToString)

                    lvItem.SubItems.Add(drDataRow("AuthorCompany").ToString)
                    lvItem.SubItems.Add(Quariza.DF.fnFormatComma(drDataRow("ReadCount"), 2))
                    lvItem.SubItems.Add(Quariza.DF.fnFormatDate(CDate(drDataRow("RegDate"))))

                    lvItem = Nothing

                Next

            End If

            ' The count label is set even when no rows return, so it reads zero then.
            lblText1.Text = "게시 " & dtDataTable.Rows.Count & "건"


        Catch ex As Exception
            fnErrorReport(Me.Text, ex)

        Finally
            lvArticle.EndUpdate()
            Me.Cursor = Cursors.Default

        End Try

    End Sub


    ''' <summary>
    ''' Has no body, so the call from Load and the lvUser handler change nothing.
    ''' </summary>
    Private Sub updatelist_user()

    End Sub

    Private Sub dtpDate_evDateValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDate.evDateValueChanged

        updatelist_article()

    End Sub

    Private Sub txtKeyword_evKeyEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKeyword.evKeyEnter

        updatelist_article()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        updatelist_article()

    End Sub

    Private Sub btnParentRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnParentRefresh.Click

        updatelist_article()

    End Sub

    Private Sub btnParentInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParentInit.Click

        sbArticleDetail()

    End Sub

    Private Sub lvArticle_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvArticle.DoubleClick

        sbArticleDetail()

    End Sub

    Private Sub sbArticleDetail()

        ' Stops here with a prompt unless an article row has been selected since the last clear.
        If intArticleIdx = 0 Then

            MsgBox("게시물을 선택하여 주세요.", MsgBoxStyle.Exclamation)

            Exit Sub

        End If
        Try

            Dim frmDetail As New frmArticleView(intArticleIdx)

            ' Opened modeless, so this form is not refreshed when the view closes.
            frmDetail.Show()


        Catch ex As Exception
            fnErrorReport(Me.Text, ex)

        End Try

    End Sub

    Private Sub btnParentSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParentSave.Click

        Try

            ' The Using block disposes the dialog after it closes. The article list reloads only
            ' when the dialog returns OK.
            Using frmNew As New frmArticleWrite(0)
                If frmNew.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    updatelist_article()

                End If
            End Using


        Catch ex As Exception
            fnErrorReport(Me.Text, ex)

        End Try

    End Sub

    Private Sub btnParentPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParentPrint.Click
        Try

            Using frmMsgList As New LandeTra.frmNoteMsgList
                frmMsgList.ShowDialog()
            End Using


        Catch ex As Exception
            fnErrorReport(Me.Text, ex)

        End Try

    End Sub

    Private Sub lvBoard_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvBoard.SelectedIndexChanged

        ' An empty selection only resets the filter without a reload, which happens briefly while
        ' the selection moves between items.
        If lvBoard.SelectedItems.Count = 0 Then

            strBoardCode = ""

        Else

            Try

                ' Looks up BoardCode in the Tag built by updatelist_board. The fixed entry has no
                ' BoardCode and so falls through to the empty filter.
                Dim drCustomer As MyCode = MyCode.fnCtype(lvBoard.SelectedItems(0).Tag)

                If drCustomer.fnCodeExists("BoardCode") Then
                    strBoardCode = drCustomer.fnCode("BoardCode")
                Else
                    strBoardCode = ""
                End If
                drCustomer = Nothing


                ' Reloads on every non-empty selection, including the programmatic one made in
                ' updatelist_board.
                updatelist_article()

            Catch ex As Exception
                fnErrorReport(Me.Text, ex)

            End Try

        End If

    End Sub

    Private Sub lvArticle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvArticle.SelectedIndexChanged

        If lvArticle.SelectedItems.Count = 0 Then

            intArticleIdx = 0

        Else

            Try

                Dim drInfo As MyCode = MyCode.fnCtype(lvArticle.SelectedItems(0).Tag)
                ' The value read from the row's ArticleIdx column is converted implicitly to
                ' Integer.
                intArticleIdx = drInfo.fnCode("ArticleIdx")
                drInfo = Nothing


            Catch ex As Exception
                fnErrorReport(Me.Text, ex)

            End Try

        End If

    End Sub

    Private Sub lvUser_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvUser.SelectedIndexChanged

    End Sub
End Class
