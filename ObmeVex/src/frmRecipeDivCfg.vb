' Maintains two lookup lists, food-division entries and meal-time entries, through stored
' procedures keyed by the current company and member. A menu list on the left chooses which of two
' panels is visible. The list for the visible panel is loaded the first time it is shown.
' Selecting a row copies its index, name and color into the edit fields. Save, delete and reorder
' call the matching procedure and then reload the list, reselecting the remembered key where it
' still exists.
Imports System.Data.SqlClient
Imports Quariza
Imports Quariza.DF
Public Class frmRecipeDivCfg
    ''' <summary>
    ''' Index of the food-division row being edited; 0 means nothing is selected, so Save inserts a
    ''' new row and Delete refuses to run.
    ''' </summary>
    Dim intFoodDivIdx As Integer = 0
    Dim intTimeDivIdx As Integer = 0
    ''' <summary>
    ''' Holds the last result of each select procedure; the list is rebuilt from it on every reload.
    ''' </summary>
    Dim dtDataTableFoodDiv As DataTable
    Dim dtDataTableTimeDiv As DataTable
    ''' <summary>
    ''' Compared with each menu item's Tag on load, so the constructor argument decides which panel
    ''' opens first.
    ''' </summary>
    Dim strInitCode As String = "FoodDiv"
#Region "Public Function"
    ''' <summary>
    ''' Loads a list only when its panel is visible and still empty, so switching back to a panel
    ''' does not query the database again. Explicit refreshes go through the fnUpdateList methods
    ''' directly.
    ''' </summary>
    Private Sub fnUpdateInfo()
        If pnlFoodDiv.Visible = True And lvFoodDiv.Items.Count = 0 Then Call fnUpdateList_FoodDiv(lvFoodDiv)
        If pnlTimeDiv.Visible = True And lvTimeDiv.Items.Count = 0 Then Call fnUpdateList_TimeDiv(lvTimeDiv)
    End Sub
    ''' <summary>
    ''' Rebuilds the food-division list and tries to reselect the entry whose code matches the
    ''' list's remembered key.
    ''' </summary>
    Private Sub fnUpdateList_FoodDiv(ByVal lvListItem As Quariza.VistaList)
        If Not blnFormLoadComplete Then Exit Sub    'Form Load 전에 데이타를 로드하면 Session 에러남.... DB Server 부하 방지
        'Session 누수 방지를 위해
        Dim intSelectedIndex As Integer = -1
        Dim objItem As ListViewItem
        Dim objCode As MyCode
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Both parameters come from shared session values, so every query is limited to the
            ' current company and member.
            dtDataTableFoodDiv = fnGetExecProcSELECT(Me.Text, "USP_Do_Recipe_FoodDiv_SELECT" _
                                        , New SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                        , New SqlParameter("@MemberIdx", VAR_MEMBER_Idx))
            With lvListItem
                .BeginUpdate()
                .Items.Clear()
                ' An empty result only clears the list, because Items.Clear runs before this
                ' check.
                If dtDataTableFoodDiv.Rows.Count > 0 Then
                    For Each objRow As DataRow In dtDataTableFoodDiv.Rows
                        objItem = .Items.Add(objRow("FoodDivName").ToString(), 0)
                        objItem.ImageIndex = 0
                        objCode = New MyCode(objRow("FoodDivIdx").ToString, objRow)
                        objItem.Tag = objCode
                        ' Uses the single-argument FromArgb, so ColorNumber must hold a packed
                        ' ARGB integer; Save writes that value back through the color button.
                        objItem.ForeColor = Color.FromArgb(objRow("ColorNumber"))
                        ' Compares this row's code text with the key remembered on the list.
                        ' Example: if the key is "12", the row built from FoodDivIdx 12 becomes
                        ' the selected one after the reload.
                        If MyCode.fnCtype(objItem.Tag).fnText = lvListItem.fnCurrentListItemKey Then intSelectedIndex = objItem.Index
                        objItem = Nothing
                    Next
                End If
            End With
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        Finally
            ' EndUpdate and the cursor reset sit in Finally, so a failed query cannot leave the
            ' list frozen or the wait cursor showing.
            lvListItem.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try
        ' The selection is applied after EndUpdate. Setting it fires SelectedIndexChanged, which
        ' refills the edit fields from the reselected row.
        lvListItem.fnSelectedIndex = intSelectedIndex
    End Sub

    ''' <summary>
    ''' Same steps as the food-division loader, using the TimeDiv procedure and the TimeDivName and
    ''' TimeDivIdx columns.
    ''' </summary>
    Private Sub fnUpdateList_TimeDiv(ByVal lvListItem As Quariza.VistaList)
        If Not blnFormLoadComplete Then Exit Sub    'Form Load 전에 데이타를 로드하면 Session 에러남.... DB Server 부하 방지
        'Session 누수 방지를 위해
        Dim intSelectedIndex As Integer = -1
        Dim objItem As ListViewItem
        Dim objCode As MyCode
        Me.Cursor = Cursors.WaitCursor
        Try
            dtDataTableTimeDiv = fnGetExecProcSELECT(Me.Text, "USP_Do_Recipe_TimeDiv_SELECT" _
                                        , New SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                        , New SqlParameter("@MemberIdx", VAR_MEMBER_Idx))
            With lvListItem
                .BeginUpdate()
                .Items.Clear()
                If dtDataTableTimeDiv.Rows.Count > 0 Then
                    For Each objRow As DataRow In dtDataTableTimeDiv.Rows
                        objItem = .Items.Add(objRow("TimeDivName").ToString(), 0)
                        objItem.ImageIndex = 0
                        objCode = New MyCode(objRow("TimeDivIdx").ToString, objRow)
                        objItem.Tag = objCode
                        objItem.ForeColor = Color.FromArgb(objRow("ColorNumber"))
                        If MyCode.fnCtype(objItem.Tag).fnText = lvListItem.fnCurrentListItemKey Then intSelectedIndex = objItem.Index
                        objItem = Nothing
                    Next
                End If
            End With
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        Finally
            lvListItem.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try
        lvListItem.fnSelectedIndex = intSelectedIndex
    End Sub

#End Region
    ''' <summary>
    ''' With no argument the form opens on the food-division panel.
    ''' </summary>
    Public Sub New(Optional ByVal pstrInitCode As String = "FoodDiv")
        InitializeComponent()
        strInitCode = pstrInitCode
    End Sub

    ''' <summary>
    ''' Selecting a menu item in this loop fires lvMenu_SelectedIndexChanged. If blnFormLoadComplete
    ''' is still false at that point, that handler's load is skipped. The fnUpdateInfo call after
    ''' the flag is set then loads the list.
    ''' </summary>
    Private Sub frmLoad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For Each objItem As ListViewItem In lvMenu.Items
            If objItem.Tag = strInitCode Then objItem.Selected = True
        Next
        Try
            blnFormLoadComplete = True
            fnUpdateInfo()
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        End Try
    End Sub
    ''' <summary>
    ''' An empty selection is ignored, so the current panel stays visible while the menu is between
    ''' selections.
    ''' </summary>
    Private Sub lvMenu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvMenu.SelectedIndexChanged
        If lvMenu.SelectedItems.Count = 0 Then Exit Sub
        ' Each panel is visible only when the selected menu item's Tag equals its code. A Tag
        ' matching neither code hides both panels.
        pnlFoodDiv.Visible = lvMenu.SelectedItems(0).Tag = "FoodDiv"
        pnlTimeDiv.Visible = lvMenu.SelectedItems(0).Tag = "TimeDiv"
        fnUpdateInfo()
    End Sub

#Region "주부식구분 - 식사시간구분 Start"
    ''' <summary>
    ''' Resets the food-division editor to new-entry mode after reloading the list.
    ''' </summary>
    Private Sub btnInitFoodDiv_Click(sender As Object, e As EventArgs) Handles btnFoodDivInit.Click
        Call fnUpdateList_FoodDiv(lvFoodDiv)
        ' Clearing the index after the reload matters: the reselect during the reload fills the
        ' fields, and these three lines then blank them again, so the next Save inserts.
        intFoodDivIdx = 0
        txtFoodDivName.Text = ""
        btnFoodDivColor.fnSetColor = Color.Black
    End Sub

    ''' <summary>
    ''' Keeps the remembered key in step with the selection, so reloads can restore it, and fills
    ''' the edit fields from the selected row.
    ''' </summary>
    Private Sub lvFoodDiv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvFoodDiv.SelectedIndexChanged
        With CType(sender, Quariza.VistaList)
            ' With zero or several rows selected, the key is cleared but the edit fields and
            ' intFoodDivIdx keep their previous values.
            If .SelectedItems.Count = 0 Or .SelectedItems.Count > 1 Then
                CType(sender, Quariza.VistaList).fnCurrentListItemKey = ""
            Else
                Try
                    CType(sender, Quariza.VistaList).fnCurrentListItemKey = MyCode.fnCtype(.SelectedItems(0).Tag).fnText

                    ' Reads the values back by the same column names the select procedure returned
                    ' and stored in the item's tag.
                    With MyCode.fnCtype(lvFoodDiv.SelectedItems(0).Tag)
                        intFoodDivIdx = .fnCode("FoodDividx")
                        txtFoodDivName.Text = .fnCode("FoodDivName")
                        btnFoodDivColor.fnSetColor = Color.FromArgb(.fnCode("ColorNumber"))
                    End With
                Catch ex As Exception
                    Call fnErrorReport(Me.Text, ex)
                Finally
                End Try
            End If
        End With
    End Sub

    ''' <summary>
    ''' Saves the current food-division edit through one procedure that receives intFoodDivIdx, so 0
    ''' creates a row and a positive index updates it.
    ''' </summary>
    Private Sub btnFoodDivSave_Click(sender As Object, e As EventArgs) Handles btnFoodDivSave.Click
        If txtFoodDivName.fnValidCheck("주/부식구분을", 0, 0) = False Then Exit Sub
        Dim intIdx As Integer = 0
        ' Captured before the call so the success message and the work log can tell an insert from
        ' an update.
        Dim blnInsertTF As Boolean = intFoodDivIdx = 0
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The result is treated as the saved row's index. If the call throws, the error is
            ' reported and intIdx stays 0, which falls to the warning below.
            intIdx = fnGetExecProcScalar(Me.Text, "USP_Do_Recipe_FoodDiv_INSERT" _
                            , New SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                            , New SqlParameter("@MemberIdx", VAR_MEMBER_Idx) _
                            , New SqlParameter("@FoodDividx", intFoodDivIdx) _
                            , New SqlParameter("@ColorNumber", btnFoodDivColor.fnSetColorArge) _
                            , fnSetTextFromDataRow(Nothing, txtFoodDivName))
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Select Case intIdx
            Case Is > 0
                Dim strWorkText As String
                ' Logs the index before saving and the name. Example: editing index 7 named "Rice"
                ' logs "7/Rice"; an insert logs "0/Rice".
                strWorkText = intFoodDivIdx & "/" & txtFoodDivName.Text
                If blnInsertTF Then
                    Call fnShowMsg(DF.MessageList.SaveMsg)
                    Call fnAddWorking(Me.Text, WorkingLogDiv.Insert, strWorkText)
                Else
                    Call fnShowMsg(DF.MessageList.EditMsg)
                    Call fnAddWorking(Me.Text, WorkingLogDiv.Update, strWorkText)
                End If
                ' Remembering the returned index makes the reload in the init handler reselect the
                ' saved row. Clearing the index afterwards still leaves the editor ready for a new
                ' entry.
                lvFoodDiv.fnCurrentListItemKey = intIdx
                Call btnInitFoodDiv_Click(Nothing, Nothing)
            Case Else
                Call fnMessageBox(DF.MessageType.Warning, "저장되지 않았습니다.")
        End Select
    End Sub
    ''' <summary>
    ''' Deletes the selected food division after confirmation.
    ''' </summary>
    Private Sub btnDeleteFoodDiv_Click(sender As Object, e As EventArgs) Handles btnFoodDivDelete.Click
        'delete
        If intFoodDivIdx = 0 Then
            Call fnMessageBox(DF.MessageType.Warning, "주/부식구분을 선택하세요.")
            Exit Sub
        Else
            ' The confirmation is asked with an empty message text, so its wording comes from the
            ' YesNo message type.
            If fnMessageBox(DF.MessageType.YesNo, "") = False Then Exit Sub
        End If
        Dim intIdx As Integer = 0
        Try
            intIdx = fnGetExecProcScalar(Me.Text, "USP_Do_Recipe_FoodDiv_DELETE" _
                                         , New SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                         , New SqlParameter("@MemberIdx", VAR_MEMBER_Idx) _
                                         , New SqlParameter("@FoodDividx", intFoodDivIdx))
            ' A result of 0 or less is reported as the entry being in use and unable to be
            ' deleted.
            If intIdx > 0 Then
                Call fnShowMsg(DF.MessageList.DeleteMsg)
                Call fnAddWorking(Me.Text, WorkingLogDiv.Delete, "주/부식구분 삭제:" & txtFoodDivName.Text)
                ' Sets the remembered key to 0, so the reload looks for code "0" instead of the
                ' deleted entry.
                lvFoodDiv.fnCurrentListItemKey = 0
                btnInitFoodDiv_Click(Nothing, Nothing)
            Else
                Call fnMessageBox(MessageType.Warning, "사용된 정보입니다. 삭제할 수 없습니다.")
            End If
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves both buttons; exactly one row must be selected before the order procedure
    ''' runs.
    ''' </summary>
    Private Sub btnFoodDivUp_Click(sender As Object, e As EventArgs) Handles btnFoodDivUp.Click, btnFoodDivDown.Click
        If lvFoodDiv.fnValidListSelect(DF.ValidListItem.Single, "주/부식구분을") = False Then Exit Sub
        Dim intExecScalar As Integer = 0
        Try
            ' The button's Tag is converted to Boolean and sent as @UpTF, so the Up and Down
            ' buttons need Tags that convert to different truth values.
            Dim blnUp As Boolean = sender.tag
            intExecScalar = fnGetExecProcScalar(Me.Text,
                               "USP_Do_Recipe_FoodDiv_UPDATE_FOR_Order",
                               New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                               New SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                               New SqlParameter("@UpTF", blnUp),
                               New SqlParameter("@FoodDivIdx", MyCode.fnCtype(lvFoodDiv).fnText))
            ' Reloads only when the procedure reports a change. The remembered key is unchanged,
            ' so the moved row is selected again at its new position.
            If intExecScalar > 0 Then
                Call fnShowMsg(DF.MessageList.EditMsg)
                Call fnUpdateList_FoodDiv(lvFoodDiv)
            End If
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub
#End Region

#Region "식사시간구분 - Start"
    ''' <summary>
    ''' Mirrors the food-division reset for meal times: reload, clear the index and name, and set
    ''' the color to black.
    ''' </summary>
    Private Sub btnInitTimeDiv_Click(sender As Object, e As EventArgs) Handles btnTimeDivInit.Click
        Call fnUpdateList_TimeDiv(lvTimeDiv)
        intTimeDivIdx = 0
        txtTimeDivName.Text = ""
        btnTimeDivColor.fnSetColor = Color.Black
    End Sub

    ''' <summary>
    ''' Same key and edit-field handling as the food-division selection handler, for TimeDivIdx,
    ''' TimeDivName and ColorNumber.
    ''' </summary>
    Private Sub lvTimeDiv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvTimeDiv.SelectedIndexChanged
        With CType(sender, Quariza.VistaList)
            If .SelectedItems.Count = 0 Or .SelectedItems.Count > 1 Then
                CType(sender, Quariza.VistaList).fnCurrentListItemKey = ""
            Else
                Try
                    CType(sender, Quariza.VistaList).fnCurrentListItemKey = MyCode.fnCtype(.SelectedItems(0).Tag).fnText

                    With MyCode.fnCtype(lvTimeDiv.SelectedItems(0).Tag)
                        intTimeDivIdx = .fnCode("TimeDividx")
                        txtTimeDivName.Text = .fnCode("TimeDivName")
                        btnTimeDivColor.fnSetColor = Color.FromArgb(.fnCode("ColorNumber"))
                    End With
                Catch ex As Exception
                    Call fnErrorReport(Me.Text, ex)
                Finally
                End Try
            End If
        End With
    End Sub

    ''' <summary>
    ''' Saves a meal-time entry. An intTimeDivIdx of 0 is sent for a new row, and a positive index
    ''' updates the existing row.
    ''' </summary>
    Private Sub btnTimeDivSave_Click(sender As Object, e As EventArgs) Handles btnTimeDivSave.Click
        If txtTimeDivName.fnValidCheck("급식종류를", 0, 0) = False Then Exit Sub
        Dim intIdx As Integer = 0
        ' Decided before the call, like the food-division save, because only this flag picks the
        ' insert or update message and log type.
        Dim blnInsertTF As Boolean = intTimeDivIdx = 0
        Try
            Me.Cursor = Cursors.WaitCursor
            intIdx = fnGetExecProcScalar(Me.Text, "USP_Do_Recipe_TimeDiv_INSERT" _
                            , New SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                            , New SqlParameter("@MemberIdx", VAR_MEMBER_Idx) _
                            , New SqlParameter("@TimeDividx", intTimeDivIdx) _
                            , New SqlParameter("@ColorNumber", btnTimeDivColor.fnSetColorArge) _
                            , fnSetTextFromDataRow(Nothing, txtTimeDivName))
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Select Case intIdx
            Case Is > 0
                Dim strWorkText As String
                strWorkText = intTimeDivIdx & "/" & txtTimeDivName.Text
                If blnInsertTF Then
                    Call fnShowMsg(DF.MessageList.SaveMsg)
                    Call fnAddWorking(Me.Text, WorkingLogDiv.Insert, strWorkText)
                Else
                    Call fnShowMsg(DF.MessageList.EditMsg)
                    Call fnAddWorking(Me.Text, WorkingLogDiv.Update, strWorkText)
                End If
                ' The returned index becomes the remembered key, so the reload reselects the saved
                ' meal-time row.
                lvTimeDiv.fnCurrentListItemKey = intIdx
                Call btnInitTimeDiv_Click(Nothing, Nothing)
            Case Else
                Call fnMessageBox(DF.MessageType.Warning, "저장되지 않았습니다.")
        End Select
    End Sub
    ''' <summary>
    ''' Same confirm-then-delete flow as food divisions. A non-positive result means the entry is in
    ''' use.
    ''' </summary>
    Private Sub btnDeleteTimeDiv_Click(sender As Object, e As EventArgs) Handles btnTimeDivDelete.Click
        'delete
        If intTimeDivIdx = 0 Then
            Call fnMessageBox(DF.MessageType.Warning, "급식종류를 선택하세요.")
            Exit Sub
        Else
            If fnMessageBox(DF.MessageType.YesNo, "") = False Then Exit Sub
        End If
        Dim intIdx As Integer = 0
        Try
            intIdx = fnGetExecProcScalar(Me.Text, "USP_Do_Recipe_TimeDiv_DELETE" _
                                         , New SqlParameter("@CompanyKey", VAR_COMPANY_KEY) _
                                         , New SqlParameter("@MemberIdx", VAR_MEMBER_Idx) _
                                         , New SqlParameter("@TimeDividx", intTimeDivIdx))
            If intIdx > 0 Then
                Call fnShowMsg(DF.MessageList.DeleteMsg)
                Call fnAddWorking(Me.Text, WorkingLogDiv.Delete, "급식종류 삭제:" & txtTimeDivName.Text)
                ' Key 0 keeps the reload from reselecting the deleted meal-time entry.
                lvTimeDiv.fnCurrentListItemKey = 0
                btnInitTimeDiv_Click(Nothing, Nothing)
            Else
                Call fnMessageBox(MessageType.Warning, "사용된 정보입니다. 삭제할 수 없습니다.")
            End If
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Both buttons share this handler. Each one's Tag decides the direction, as in the
    ''' food-division version.
    ''' </summary>
    Private Sub btnTimeDivUp_Click(sender As Object, e As EventArgs) Handles btnTimeDivDown.Click, btnTimeDivUp.Click
        If lvTimeDiv.fnValidListSelect(DF.ValidListItem.Single, "급식종류를") = False Then Exit Sub
        Dim intExecScalar As Integer = 0
        Try
            Dim blnUp As Boolean = sender.tag
            intExecScalar = fnGetExecProcScalar(Me.Text,
                               "USP_Do_Recipe_TimeDiv_UPDATE_FOR_Order",
                               New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                               New SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                               New SqlParameter("@UpTF", blnUp),
                               New SqlParameter("@TimeDivIdx", MyCode.fnCtype(lvTimeDiv).fnText))
            ' The meal-time list is reloaded only when the procedure returns a positive count.
            If intExecScalar > 0 Then
                Call fnShowMsg(DF.MessageList.EditMsg)
                Call fnUpdateList_TimeDiv(lvTimeDiv)
            End If
        Catch ex As Exception
            Call fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub
#End Region


End Class
