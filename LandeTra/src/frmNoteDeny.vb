' Shows each message category for the signed-in user and whether it is refused (거부) or received
' (수신). When the button is pressed or a row is double-clicked, it sends a change for every
' selected row. Loading and changing both pass the global company key, user index and member flag
' to Food database procedures. After a change, the list is reloaded from the database rather than
' edited in place.
Imports Quariza
Imports System.Windows.Forms
Imports System.Data.SqlClient

Public Class frmNoteDeny
    Private Sub frmNoteDeny_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fnUpdateList(lvList)
    End Sub
    Private Sub fnUpdateList(ByVal lvListItem As VistaList)
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim dtList As DataTable = fnGetExecProcSELECT(Me.Text, "CRM_FoodAdDB..USP_User_MsgDeny_SELECT", _
                                          New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                          New SqlParameter("@UserIdx", VAR_USER_Idx), _
                                          New SqlParameter("@MemberTF", VAR_MemberTF))
            With lvListItem
                ' Redraw stays off until EndUpdate in Finally, which runs even when the query
                ' throws, so the list is never left frozen.
                .BeginUpdate()
                .Items.Clear()
                ' With no rows the list is simply left empty after Clear.
                If dtList.Rows.Count > 0 Then
                    For Each drowItem As DataRow In dtList.Rows
                        With .Items.Add(drowItem("DivText"), 0)
                            ' Without this, the item's own colour would override the ForeColor set
                            ' on the status subitem.
                            .UseItemStyleForSubItems = False
                            ' The whole row is kept in Tag so that sbViewModify can later read its
                            ' MsgDiv.
                            .Tag = New Quariza.MyCode("", drowItem)
                            If CBool(drowItem("DenyTF")) Then
                                .SubItems.Add("거부").ForeColor = Color.OrangeRed
                            Else
                                .SubItems.Add("수신").ForeColor = Color.FromArgb(0, 192, 0)
                            End If
                            .SubItems.Add(drowItem("EtcMemo").ToString)
                        End With

                    Next
                End If
            End With
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            lvListItem.EndUpdate()

            Me.Cursor = Cursors.Default
        End Try

    End Sub
    '표시 변경 버튼 클릭
    Private Sub btnViewModify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewModify.Click
        sbViewModify()
    End Sub
    Private Sub lvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvList.DoubleClick
        sbViewModify()
    End Sub
    Private Sub sbViewModify()
        If lvList.SelectedItems.Count = 0 Then
            ' With nothing selected, the list key is reset and no procedure is called.
            lvList.fnCurrentListItemKey = ""
            Exit Sub
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Runs one procedure call per selected row. An exception stops the loop, keeps the
            ' calls already made and skips the reload.
            For Each litem As ListViewItem In lvList.SelectedItems
                fnGetExecProcScalar(Me.Text, "CRM_FoodAdDB..USP_User_MsgDeny_INSERT", _
                                    New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                    New SqlParameter("@UserIdx", VAR_USER_Idx), _
                                    New SqlParameter("@MemberTF", VAR_MemberTF), _
                                    New SqlParameter("@MsgDiv", CType(litem.Tag, Quariza.MyCode).fnCode("MsgDiv")))
            Next
            fnUpdateList(Me.lvList)
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
