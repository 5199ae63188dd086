' Lets a user write a new board article or edit an existing one, then saves it through one stored
' procedure. The constructor stores the article index, where 0 means a new article. Load fills the
' board list, fetches the stored article when the index is positive, and then sets the completion
' flag that lets the board-change handler run. Choosing a board turns the author-hide and comment
' checkboxes on or off from that board's flags, unless an already hidden author has locked the
' first one. OK checks the input, saves, and closes the dialog with OK only when the procedure
' returns a positive value.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Color

Imports Quariza

Public Class frmArticleWrite
    Inherits frm1ShowDialogParent

#Region "지역변수"
    Dim intArticleIdx As Int32 = 0
    ''' <summary>
    ''' When set, the board-change handler leaves the author-hide checkbox untouched.
    ''' </summary>
    Dim blnAuthorHideLocked As Boolean = False
#End Region

#Region "컨스트럭션"
    Public Sub New(Optional ArticleIdx As Int32 = 0)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        intArticleIdx = ArticleIdx

    End Sub
#End Region

#Region "폼로드"
    Private Sub frmArticleWrite_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The combo is filled before blnFormLoadComplete becomes True, so any selection change
        ' raised while filling exits early.
        FUNC_SETCOMBO.fnSetComboBoardCode(cboBoardCode, False)

        If intArticleIdx > 0 Then
            updatelist_article()
        End If

        ' This runs after the article is loaded, so it replaces any loaded value with the current
        ' user's name and company, for example "Kim(Acme)".
        txtAuthorName.Text = VAR_USER_NAME + "(" + VAR_COMPANY_TITLE + ")"

        blnFormLoadComplete = True

    End Sub
#End Region

#Region "보기모드로 조회"
    ''' <summary>
    ''' Each returned row fills the controls in pnlArticleInfo, so when several rows come back, the
    ''' last row wins.
    ''' </summary>
    Private Sub updatelist_article()

        Try

            Me.Cursor = Cursors.WaitCursor

            dtDataTable = fnGetExecProcSELECT(Me.Text, "CRM_FoodAdDB..USP_Board_Article_SELECT_For_Modify", _
                                              New SqlClient.SqlParameter("@ArticleIdx", intArticleIdx))

            If dtDataTable.Rows.Count > 0 Then

                For Each dr As DataRow In dtDataTable.Rows

                    Quariza.DF.fnSetTextFromDataRow(dr, pnlArticleInfo)

                    ' A stored article that already hides its author cannot be unhidden here,
                    ' because the box is disabled and locked for the rest of the form's life.
                    If chkAuthorHideTF.Checked Then
                        chkAuthorHideTF.Enabled = False
                        blnAuthorHideLocked = True
                    End If

                Next

            End If

        Catch ex As Exception

            FUNC_REPORT.fnErrorReport(Me.Text, ex)

        Finally

            Me.Cursor = Cursors.Default

        End Try

    End Sub
#End Region

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        ' Only the length is checked, so a title or body made only of spaces still passes.
        If txtArticleTitle.Text.Length = 0 Then
            MsgBox("제목을 입력하여 주세요.", MsgBoxStyle.Exclamation)
            txtArticleTitle.Focus()
            Exit Sub
        End If

        If txtArticleContents.Text.Length = 0 Then
            MsgBox("내용을 입력하여 주세요.", MsgBoxStyle.Exclamation)
            txtArticleContents.Focus()
            Exit Sub
        End If

        Dim iCNT As Integer = 0
        Try

            Me.Cursor = Cursors.WaitCursor

            ' A new article and an edited one both go to this procedure, and intArticleIdx tells
            ' them apart. The author fields come from session values, not from the text box.
            iCNT = CInt(fnGetExecProcScalar(Me.Text, _
                                       "CRM_FoodAdDB..USP_Board_Article_INSERT", _
                                       New SqlClient.SqlParameter("@ArticleIdx", intArticleIdx), _
                                       New SqlClient.SqlParameter("@BoardCode", Quariza.MyCode.fnGetComboValue(cboBoardCode)), _
                                       New SqlClient.SqlParameter("@ArticleTitle", txtArticleTitle.Text), _
                                       New SqlClient.SqlParameter("@ArticleContents", txtArticleContents.Text), _
                                       New SqlClient.SqlParameter("@AuthorHideTF", chkAuthorHideTF.Checked), _
                                       New SqlClient.SqlParameter("@AuthorName", VAR_USER_NAME), _
                                       New SqlClient.SqlParameter("@AuthorCompany", VAR_COMPANY_TITLE), _
                                       New SqlClient.SqlParameter("@AuthorMobile", VAR_USER_MOBILE), _
                                       New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                       New SqlClient.SqlParameter("@UserIdx", VAR_USER_Idx), _
                                       New SqlClient.SqlParameter("@CommentTF", chkCommentTF.Checked)))

            ' The log entry joins the returned value and the title, for example "12/Notice".
            ' Setting DialogResult closes the modal form.
            If iCNT > 0 Then

                Quariza.DF.fnShowMsg(Quariza.DF.MessageList.SAVE)

                FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Update, "새 글 작성", iCNT & "/" & txtArticleTitle.Text, 0)

                '결과값 전달
                DialogResult = Windows.Forms.DialogResult.OK

            ElseIf iCNT = -1 Then

                ' A result of -1 means the procedure refused the post. Any other value of zero or
                ' below changes nothing and leaves the form open.
                MsgBox("게시물 작성은 5분내 최대 2건까지 작성할 수 있습니다.", MsgBoxStyle.Exclamation)

            End If

        Catch ex As Exception

            FUNC_REPORT.fnErrorReport(Me.Text, ex)

        Finally

            Me.Cursor = Cursors.Default

        End Try

    End Sub

    Private Sub cboBoardCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBoardCode.SelectedIndexChanged

        If Not blnFormLoadComplete Then Exit Sub

        If cboBoardCode.Items.Count = 0 Then Exit Sub

        Try

            Dim oCode As MyCode = MyCode.fnCtype(cboBoardCode.SelectedItem)

            ' The lock takes priority, so the board flags are not applied to that box.
            If blnAuthorHideLocked Then
                ' A post saved with the author hidden keeps the locked, checked box.
            ElseIf oCode.fnCode("AuthorHideTF") Then
                chkAuthorHideTF.Enabled = True
            Else
                ' Unchecking as well as disabling stops a hidden-author flag from being sent for a
                ' board that does not allow one.
                chkAuthorHideTF.Enabled = False
                chkAuthorHideTF.Checked = False
            End If

            If oCode.fnCode("CommentTF") Then
                chkCommentTF.Enabled = True
            Else
                ' This follows the same rule for comments: a board without the flag forces
                ' CommentTF to False when saving.
                chkCommentTF.Enabled = False
                chkCommentTF.Checked = False
            End If

        Catch ex As Exception

            FUNC_REPORT.fnErrorReport(Me.Text, ex)

        End Try

    End Sub

End Class
