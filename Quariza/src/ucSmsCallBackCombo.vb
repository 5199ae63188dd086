' A user control that lists a company's SMS callback numbers in a combo box and exposes the chosen
' entry through Text. fnSetCompanyKey must run first: it stores the connection and user values
' that both the loading code and the settings dialog need, then loads the list from
' USP_Company_SenderNum_SELECT. The settings button opens frmSmsSenderNumberList and reloads the
' list only when that dialog returns OK.
Imports System.Data.SqlClient
Imports Quariza.DF
Public Class ucSmsCallBackCombo
    ''' <summary>
    ''' These stay empty until fnSetCompanyKey runs. An empty key or connection string makes the
    ''' list show only the unregistered placeholder.
    ''' </summary>
    Dim strConnectionString As String = "",
        strProgramCode As String = "",
        strCompanyTitle As String = "",
        strCompanyKey As String = "",
        intUserIdx As Integer = 0,
        strUserID As String = ""

    Public Sub fnSetCfg()
        ' Opens the settings dialog exactly as a click on the button would.
        Call btnCfg_Click(Nothing, Nothing)
    End Sub

    Public Sub fnSetCompanyKey(ByVal ConnectionString As String, ByVal CompanyKey As String, ByVal ProgramCode As String, _
                               ByVal UserId As String, ByVal CompanyTitle As String, ByVal UserIdx As Integer)
        strConnectionString = ConnectionString
        strProgramCode = ProgramCode
        strCompanyTitle = CompanyTitle
        strCompanyKey = CompanyKey
        intUserIdx = UserIdx
        strUserID = UserId

        fnSetComboCallBack(cboCallBack)
    End Sub
    Public Function fnGetSenderCount() As Integer
        ' This returns 0 when only the "미등록" placeholder (code "") is present or the list is empty.
        If cboCallBack.Items.Count = 1 AndAlso MyCode.fnCtype(cboCallBack.Items(0))(0).ToString.Length = 0 Then Return 0
        Return cboCallBack.Items.Count()
    End Function
    Private Sub fnSetComboCallBack(ByVal cboTarget As System.Windows.Forms.ComboBox)
        Dim listSenderInfo As DataTable

        '**** 등록된 CallBack 정보가 없으면
        If strCompanyKey.Length = 0 Or strConnectionString.Length = 0 Then
            cboTarget.Items.Clear()
            cboTarget.Items.Add(New MyCode("미등록", ""))
        Else
            '**** 등록된 CallBack 정보가 있으면
            listSenderInfo = New DataTable()
            Try
                ' Each row becomes a MyCode pairing the SenderInfo text with the SenderNumber
                ' code. An empty result adds the same placeholder as the unconfigured branch.
                listSenderInfo = fnGetExecProcSELECT(False, False, "", Me.Text, strConnectionString, "PJ_PublicServiceDB..USP_Company_SenderNum_SELECT", _
                                                     {New SqlParameter("@CompanyKey", strCompanyKey)})
                ' EndUpdate in Finally matches this BeginUpdate even when the query fails. A
                ' failure after Clear leaves the list empty, which disables the combo below.
                cboTarget.BeginUpdate()
                cboTarget.Items.Clear()
                If listSenderInfo.Rows.Count > 0 Then
                    For Each Row As DataRow In listSenderInfo.Rows
                        cboTarget.Items.Add(New MyCode(Row("SenderInfo").ToString(), Row("SenderNumber").ToString()))
                    Next
                Else
                    cboTarget.Items.Add(New MyCode("미등록", ""))
                End If

            Catch ex As Exception
                fnErrorReportQuariZa(Me.Text, ex)

            Finally
                cboTarget.EndUpdate()
            End Try

            If cboTarget.Items.Count > 0 Then
                cboTarget.SelectedIndex = 0
            End If

            If cboTarget.Items.Count = 0 Then
                cboTarget.Enabled = False
            Else
                cboTarget.Enabled = True
            End If

        End If
    End Sub

    Public Overrides Property Text() As String
        Get
            ' fnComboData is called only when items exist, so an empty list reads as "".
            If cboCallBack.Items.Count > 0 Then
                Return fnComboData(cboCallBack, 0)
            Else
                Return ""
            End If
        End Get
        Set(ByVal value As String)

            ' If the value is not found, the first item is selected. An empty list stays
            ' without a selection.
            fnSetComboIdx(cboCallBack, value, 0)

            If cboCallBack.SelectedIndex < 0 And cboCallBack.Items.Count > 0 Then
                cboCallBack.SelectedIndex = 0
            End If

        End Set
    End Property

    Private Sub btnCfg_Click(sender As Object, e As System.EventArgs) Handles btnCfg.Click

        ' Me.ParentForm.Icon requires the control to be placed on a form. The dialog receives the
        ' values stored by fnSetCompanyKey.
        Dim frmTarget As New frmSmsSenderNumberList(strConnectionString, "", strProgramCode, strCompanyTitle, strCompanyKey, strUserID, intUserIdx, Me.ParentForm.Icon)

        If frmTarget.ShowDialog() = DialogResult.OK Then
            Call fnSetComboCallBack(cboCallBack)
        End If

    End Sub
End Class
