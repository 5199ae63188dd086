''' <summary>
''' Shows notices for one program code. On load it queries the notice procedure for the last six
''' months, fills the list, and copies the first returned row into the title, contents and optional
''' link panel. Picking a list item reloads those detail controls from the DataRow kept in the
''' item's Tag, then records a read for that notice key. The constructor's connection string is used
''' by both procedure calls, the program code only by the list query, and intNoticeKey holds the
''' notice currently shown.
''' </summary>
Public Class frmZalsanixNotice

    '상위 폼에서 변수 설정
    Dim strConnectionString As String = ""
    Dim strProgramCode As String = ""
    ''' <summary>
    ''' Key of the notice in the detail pane; 0 means none shown yet, which is how the list fill
    ''' knows to copy only the first row into the detail controls.
    ''' </summary>
    Dim intNoticeKey As Integer = 0

    ''' <summary>
    ''' Both values must be set here before Load runs, because the list query reads them as soon as
    ''' the form loads.
    ''' </summary>
    Public Sub New(ByVal ConnectionString As String, ByVal ProgramCode As String)

        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        strConnectionString = ConnectionString
        strProgramCode = ProgramCode

    End Sub


    Private Sub frmZalsanixNotice_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call sbUpateList_Notice()
    End Sub


#Region "List Function"

    Private Sub sbUpateList_Notice()

        Try

            Me.Cursor = Windows.Forms.Cursors.WaitCursor

            ' The date window runs from six months before the current moment up to now, both read
            ' from the local clock at call time.
            dtDataTable = DF.fnGetExecProcSELECT(False, strConnectionString, Me.Text,
                                                                        "CO_CALROFEN..CS_NOTICE_SELECT",
                                                                        New SqlClient.SqlParameter("@ProgramCode", strProgramCode),
                                                                        New SqlClient.SqlParameter("@StartDate", Now.AddMonths(-6)),
                                                                        New SqlClient.SqlParameter("@EndDate", Now))

            ' BeginUpdate pairs with EndUpdate in Finally, so the list repaints once and is
            ' released even if the query or a row fails midway.
            lvNotice.BeginUpdate()
            lvNotice.Items.Clear()

            If dtDataTable.Rows.Count > 0 Then

                For Each dr As DataRow In dtDataTable.Rows

                    Dim lvItem As ListViewItem = lvNotice.Items.Add("", 0)

                    lvItem.UseItemStyleForSubItems = True
                    ' The whole DataRow is kept on the item so that selecting it can rebuild the
                    ' detail pane without another query.
                    lvItem.Tag = New MyCode("", dr)

                    If CBool(dr.Item("NoticeTF")) = True Then
                        lvItem.BackColor = System.Drawing.Color.LightYellow
                    End If

                    lvItem.Text = DF.fnFormatDate(dr.Item("RegDate"), DF.DateFormat.MMdd)
                    lvItem.SubItems.Add(dr.Item("NoticeTitle"))

                    lvItem = Nothing

                    ' Only the first row gets through while the key is 0; once it sets the key,
                    ' later rows skip this block. If that row's NoticeKey is 0, the next row takes
                    ' its place.
                    If intNoticeKey = 0 Then
                        intNoticeKey = dr.Item("NoticeKey")
                        txtNoticeTitle.Text = dr.Item("NoticeTitle")
                        txtNoticeContents.Text = dr.Item("NoticeContents")

                        ' The link panel is shown only when both title and URL are non-empty;
                        ' otherwise it is hidden so an earlier link is not left on screen.
                        If dr.Item("LinkTitle").ToString.Length > 0 And dr.Item("LinkUrl").ToString.Length > 0 Then
                            pnlDetailLink.Visible = True
                            btnDetailLink.Text = dr.Item("LinkTitle").ToString
                            btnDetailLink.Tag = dr.Item("LinkUrl").ToString
                        Else
                            pnlDetailLink.Visible = False
                        End If

                    End If

                Next

            End If

        Catch ex As Exception
            DF.fnErrorReportQuariZa(Me.Text, ex)

        Finally
            lvNotice.EndUpdate()
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub


    Private Sub lvNotice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvNotice.SelectedIndexChanged

        ' A change that leaves nothing selected also raises this event, so it returns early.
        If lvNotice.SelectedItems.Count = 0 Then Exit Sub

        Try

            With MyCode.fnCtype(lvNotice.SelectedItems.Item(0).Tag)

                intNoticeKey = .Item("NoticeKey")
                txtNoticeTitle.Text = .Item("NoticeTitle")
                txtNoticeContents.Text = .Item("NoticeContents")

                If .Item("LinkTitle").ToString.Length > 0 And .Item("LinkUrl").ToString.Length > 0 Then
                    pnlDetailLink.Visible = True
                    btnDetailLink.Text = .Item("LinkTitle").ToString
                    btnDetailLink.Tag = .Item("LinkUrl").ToString
                Else
                    pnlDetailLink.Visible = False
                End If

            End With

            ' A read is recorded only on selection, so the notice shown automatically on load is
            ' not counted here.
            If intNoticeKey > 0 Then
                sbUpdateInfo_NoticeRead()
            End If


        Catch ex As Exception
            DF.fnErrorReportQuariZa(Me.Text, ex)
        End Try

    End Sub


#End Region

#Region "Update Function"

    Private Sub sbUpdateInfo_NoticeRead()

        Try
            Me.Cursor = Windows.Forms.Cursors.WaitCursor

            ' The return value is ignored; the call only runs the read-count procedure for
            ' intNoticeKey.
            DF.fnGetExecProcSELECT(False, strConnectionString, Me.Text,
                                                "CO_CALROFEN..CS_NOTICE_UPDATE_ReadCount",
                                                New SqlClient.SqlParameter("@NoticeKey", intNoticeKey))

        Catch ex As Exception
            DF.fnErrorReportQuariZa(Me.Text, ex)

        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try

    End Sub

#End Region

    Private Sub btnDetailLink_Click(sender As Object, e As EventArgs) Handles btnDetailLink.Click
        ' An empty Tag means no URL was stored, so nothing is opened.
        If btnDetailLink.Tag.ToString.Length = 0 Then Exit Sub

        DF.fnViewWebPage(btnDetailLink.Tag.ToString)

    End Sub

End Class
