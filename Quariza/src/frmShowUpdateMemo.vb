Public Class frmShowUpdateMemo
    Private strConnectionString As String = ""
    Private strProgramCode As String = ""
    ''' <summary>
    ''' Holds the upper time bound for the next query. It starts at the moment the form is created,
    ''' and each loaded page moves it back so that older memos come next.
    ''' </summary>
    Private dtStartDate As Date = Now
    Private Sub fnUpdateInfo()
        Try

            Me.Cursor = Cursors.WaitCursor

            dtDataTable = mdCommonFunction.fnGetExecProcSELECT(
                False, False, strProgramCode, Me.Text, strConnectionString, "PJ_PublicServiceDB..USP_Program_UpdateMemo_SELECT_FOR_User",
                {New SqlClient.SqlParameter("@ProgramCode", strProgramCode),
                 New SqlClient.SqlParameter("@StartDate", dtStartDate)})
            Dim i As Integer = 0
            If dtDataTable.Rows.Count > 0 Then
                For Each dr As DataRow In dtDataTable.Rows
                    ' Each memo is appended with four line breaks as a separator. Earlier text is
                    ' never cleared, so every More click adds to what is already shown.
                    txtMemo.AppendText(dr.Item("EtcMemo").ToString + vbCrLf + vbCrLf + vbCrLf + vbCrLf)
                    ' The More button reads on from the second before the oldest entry shown.
                    dtStartDate = CDate(dr.Item("RegDate")).AddSeconds(-1)
                    i += 1
                Next
            End If
            ' Ten or more rows keep More visible, since older entries may remain. For example, a
            ' page of 7 rows hides the button.
            If i >= 10 Then
                btnMore.Visible = True
                btnMore.Enabled = True
            Else
                btnMore.Visible = False
            End If


        Catch ex As Exception
            DF.fnErrorReportQuariZa(Me.Text, ex)
        Finally
            ' Runs even when the query throws, so the wait cursor never sticks.
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    Public Sub New(ConnectionString As String, ProgramCode As String)

        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()
        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        strConnectionString = ConnectionString
        strProgramCode = ProgramCode

    End Sub

    Private Sub frmLoad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try


            blnFormLoadComplete = True
            fnUpdateInfo()

        Catch ex As Exception
            DF.fnErrorReportQuariZa(Me.Text, ex)


        End Try

    End Sub

    Private Sub btnMore_Click(sender As Object, e As EventArgs) Handles btnMore.Click

        ' Each click reuses the start date left by the previous load.
        fnUpdateInfo()
    End Sub
End Class
