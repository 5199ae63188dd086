' Shows one board article and its comments for the article index given to the constructor. On load
' the designer sizes of the info panel and form are saved, and then updatelist_article fetches the
' article row and its comment rows through stored procedures. It also decides which buttons the
' viewer sees. Adding or deleting a comment, or a successful edit, calls updatelist_article again
' to redraw the view, while deleting the article closes the form. Ownership is checked by matching
' a row's CompanyKey and UserIdx against the signed-in VAR_COMPANY_KEY and VAR_USER_Idx.
Imports Quariza

Public Class frmArticleView
    Private intArticleIdx As Integer = 0
    Private strCompanyKey As String = ""
    Private intUserIdx As Integer = 0
    Private blnAuthorHideTF As Boolean = False
    ''' <summary>
    ''' Layout sizes taken at load, so a later reload with comments enabled can restore the original
    ''' layout after a shrink.
    ''' </summary>
    Private szArticleInfo As Size
    Private szForm As Size

    Public Sub New(ByVal ArticleIdx As Integer)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()
        intArticleIdx = ArticleIdx
    End Sub

    Private Sub frmArticleView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The sizes are recorded before updatelist_article runs, because that call may shrink both
        ' the panel and the form.
        szArticleInfo = pnlArticleInfo.Size
        szForm = Me.Size
        updatelist_article()
    End Sub

    ''' <summary>
    ''' Loads the article first and then its comments into lvComment. The article rows are looped
    ''' over, so if several rows come back the last one's values win. With no row, the user is told
    ''' the article is invalid or deleted, and the form closes before the comment query runs. Any
    ''' exception goes to fnErrorReport, and the Finally block restores the cursor.
    ''' </summary>
    Private Sub updatelist_article()
        Try
            Cursor = Cursors.WaitCursor
            dtDataTable = fnGetExecProcSELECT(Me.Text, "CRM_FoodAdDB..USP_Board_Article_SELECT_For_View",
                                         New SqlClient.SqlParameter("@ArticleIdx", intArticleIdx),
                                        New SqlClient.SqlParameter("@UserIdx", VAR_USER_Idx))
            If dtDataTable.Rows.Count > 0 Then
                For Each dr As DataRow In dtDataTable.Rows
                    ' Example: BoardName "Notice" and ArticleTitle "Hello" give "[Notice] Hello".
                    txtArticleTitle.Text = "[" & dr.Item("BoardName").ToString & "] " & dr.Item("ArticleTitle").ToString
                    txtAuthorName.Text = dr.Item("AuthorName")
                    txtReadCount.Text = DF.fnFormatComma(dr.Item("ReadCount"), 2, False, False)
                    txtRegDate.Text = DF.fnFormatDate(dr.Item("RegDate"))
                    txtArticleContents.Text = dr.Item("ArticleContents").ToString
                    strCompanyKey = dr.Item("CompanyKey")
                    intUserIdx = dr.Item("UserIdx")
                    blnAuthorHideTF = dr.Item("AuthorHideTF")
                    ' With comments off, the panel becomes 680x360 and the form 712x447, which
                    ' hides the comment area. With comments on, the load-time sizes are put back,
                    ' so an edit that turns comments on restores them.
                    If CBool(dr.Item("CommentTF")) = True Then
                        pnlComment.Visible = True
                        pnlArticleInfo.Size = szArticleInfo
                        Me.Size = szForm
                    Else
                        pnlComment.Visible = False
                        pnlArticleInfo.Size = New Size(680, 360)
                        Me.Size = New Size(712, 447)
                    End If
                    ' The owner gets Modify and Remove. Everyone else gets only the report button,
                    ' so owners can't report their own article here.
                    If (dr.Item("CompanyKey").ToString = VAR_COMPANY_KEY) And (intUserIdx = VAR_USER_Idx) Then
                        btnArticleModify.Visible = True
                        btnArticleRemove.Visible = True
                        btnPolice.Visible = False
                    Else
                        btnArticleModify.Visible = False
                        btnArticleRemove.Visible = False
                        btnPolice.Visible = True
                    End If
                Next
            Else
                MsgBox("잘못된 게시물 번호이거나 삭제된 게시물입니다.", MsgBoxStyle.Exclamation)
                Me.Close()
                Exit Sub
            End If
            dtDataTable = fnGetExecProcSELECT(Me.Text, "CRM_FoodAdDB..USP_Board_Comment_SELECT",
                                                 New SqlClient.SqlParameter("@ArticleIdx", intArticleIdx))
            lvComment.BeginUpdate()
            ' Cleared before refilling so a reload after adding or deleting a comment does not
            ' duplicate rows. BeginUpdate holds repainting until EndUpdate in the Finally block.
            lvComment.Items.Clear()

            If dtDataTable.Rows.Count > 0 Then
                For Each dr As DataRow In dtDataTable.Rows
                    Dim item As ListViewItem = lvComment.Items.Add(dr.Item("AuthorName").ToString, 0)
                    item.UseItemStyleForSubItems = False
                    ' The whole comment row is kept in Tag, and the double-click delete reads
                    ' CompanyKey, UserIdx and CommentIdx back from it.
                    item.Tag = New MyCode("", dr)
                    item.SubItems.Add(dr.Item("CommentContents").ToString)
                    item.SubItems.Add(DF.fnFormatDate(dr.Item("RegDate"), DF.DateFormat.YYYYMMDD_24Time))
                    item = Nothing
                Next
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            lvComment.EndUpdate()
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnCommentAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCommentAdd.Click
        ' Text under 10 characters is rejected here, before any database call.
        If txtCommentContents.Text.Length < 10 Then
            MsgBox("내용을 10자 이상으로 입력하여 주세요.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Try
            Cursor = Cursors.WaitCursor
            Dim intResultNum As Integer = fnGetExecProcScalar(Me.Text, "CRM_FoodAdDB..USP_Board_Comment_INSERT",
                                                 New SqlClient.SqlParameter("@ArticleIdx", intArticleIdx),
                                                 New SqlClient.SqlParameter("@CommentContents", txtCommentContents.Text),
                                                 New SqlClient.SqlParameter("@AuthorName", VAR_USER_NAME),
                                                 New SqlClient.SqlParameter("@AuthorCompany", VAR_COMPANY_TITLE),
                                                 New SqlClient.SqlParameter("@AuthorMobile", VAR_USER_MOBILE),
                                                 New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                 New SqlClient.SqlParameter("@UserIdx", VAR_USER_Idx))
            ' A positive result is logged after the article index, so article 42 and result 7 give
            ' "42/7". A result of -1 means the three-comments-in-five-minutes limit was hit, and
            ' any other value does nothing.
            If intResultNum > 0 Then
                DF.fnShowMsg(DF.MessageList.Success)
                FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Update, "댓글 작성", intArticleIdx & "/" & intResultNum, 0)
                ' The box is emptied before the reload so the posted text doesn't stay in place.
                txtCommentContents.Text = ""
                updatelist_article()
            ElseIf intResultNum = -1 Then
                MsgBox("댓글은 5분내 최대 3건까지 작성할 수 있습니다.", MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a selected comment asks for confirmation and then deletes it.
    ''' </summary>
    Private Sub lvComment_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvComment.DoubleClick
        If lvComment.SelectedItems.Count = 0 Then Exit Sub
        If MsgBox("댓글을 삭제하시겠습니까?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Try
            Dim objCode As MyCode = MyCode.fnCtype(lvComment.SelectedItems(0).Tag)
            ' The comment row's CompanyKey and UserIdx must both match the viewer's. The delete
            ' procedure also receives the viewer's company key and user index.
            If objCode.fnCode("CompanyKey") = VAR_COMPANY_KEY And objCode.fnCode("UserIdx") = VAR_USER_Idx Then
            Else
                MsgBox("본인이 작성한 댓글만 삭제할 수 있습니다.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Dim intResultNum As Integer = fnGetExecProcScalar(Me.Text, "CRM_FoodAdDB..USP_Board_Comment_DELETE",
                                                 New SqlClient.SqlParameter("@ArticleIdx", intArticleIdx),
                                                 New SqlClient.SqlParameter("@CommentIdx", CType(objCode.fnCode("CommentIdx"), Integer)),
                                          New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                          New SqlClient.SqlParameter("@UserIdx", VAR_USER_Idx))
            ' Only a positive result shows the message, logs "article/comment" and reloads.
            ' Otherwise nothing is shown.
            If intResultNum > 0 Then
                DF.fnShowMsg(DF.MessageList.Delete)
                FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Update, "댓글 삭제", intArticleIdx & "/" & CType(objCode.fnCode("CommentIdx"), Integer), 0)
                updatelist_article()
            End If
            objCode = Nothing
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try
    End Sub

    Private Sub btnArticleModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArticleModify.Click
        Try
            ' Opens the edit dialog for the same article, and the view reloads only when the
            ' dialog returns OK.
            Dim frm As New frmArticleWrite(intArticleIdx)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                updatelist_article()
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally

        End Try
    End Sub


    ''' <summary>
    ''' Deletes the whole article after confirmation. On a positive result it logs the deletion and
    ''' closes the form, since there is nothing left to show.
    ''' </summary>
    Private Sub btnArticleRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArticleRemove.Click
        If MsgBox("게시물을 삭제하시겠습니까?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim intResultNum As Integer = fnGetExecProcScalar(Me.Text, "CRM_FoodAdDB..USP_Board_Article_DELETE",
                                             New SqlClient.SqlParameter("@ArticleIdx", intArticleIdx),
                                            New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                            New SqlClient.SqlParameter("@UserIdx", VAR_USER_Idx))
        If intResultNum > 0 Then
            DF.fnShowMsg(DF.MessageList.Delete)
            FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Update, "게시물 삭제", intArticleIdx, 0)
            Me.Close()

        End If
    End Sub

    ''' <summary>
    ''' Reports the article along with the viewer's company key and user index. The success message
    ''' and the log entry follow only a positive result.
    ''' </summary>
    Private Sub btnPolice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPolice.Click
        If MsgBox("해당 게시물을 불법 또는 스팸 게시물로 신고하시겠습니까?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim intResultNum As Integer = fnGetExecProcScalar(Me.Text, "CRM_FoodAdDB..USP_Board_Article_POLICE",
                                             New SqlClient.SqlParameter("@ArticleIdx", intArticleIdx),
                                            New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                            New SqlClient.SqlParameter("@UserIdx", VAR_USER_Idx))
        If intResultNum > 0 Then
            DF.fnShowMsg("게시물 신고가 완료되었습니다.")
            FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Update, "게시물 신고", intArticleIdx, 0)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        ' Closing through this button always hands OK back to whoever opened the form.
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub
End Class
