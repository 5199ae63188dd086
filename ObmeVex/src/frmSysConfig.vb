' Stores the dialog's preferences: list row height, start menu, the SET_EstimateDiv radio choice
' and auto-start. The load handler fills both combos with label/value MyCode pairs, then selects
' the entries matching the stored My.Settings values. btnOK_Click reads the same controls back,
' saves the settings, applies auto-start and closes the dialog with OK. The reset button rewrites
' ListSize.xml, leaving a single blank row.
Imports Quariza

Public Class frmSysConfig
    Private Sub frmSysConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each label maps to the value kept in SET_LIST_SIZE: 18, 20 or 22.
        cboListHeight.Items.Add(New MyCode("보통", 18))
        cboListHeight.Items.Add(New MyCode("넓게", 20))
        cboListHeight.Items.Add(New MyCode("더 넓게", 22))

        cboListHeight.SelectedIndex = 0

        Call DF_Combo.fnSetComboMenual(cboStratMenu,
            New MyCode("메뉴관리", "A"),
            New MyCode("입고내역", "B"),
            New MyCode("발주등록", "C"),
            New MyCode("커뮤니티", "D"),
            New MyCode("없음", "E")
        )

        DF.fnSetComboIdx(cboListHeight, My.Settings.SET_LIST_SIZE)
        DF.fnSetComboIdx(cboStratMenu, My.Settings.SET_START_MENU)
        ' This one-argument call returns the current state for the checkbox, while btnOK_Click
        ' passes the checkbox value back as a second argument.
        chkAutoStart.Checked = DF.fnSetAutoStart(mdGlobalVars.VAR_PROGRAM_CODE)

        DF.fnSetRadioValue(My.Settings.SET_EstimateDiv, rdoEstimateDiv)

    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        My.Settings.SET_LIST_SIZE = DF.fnComboData(cboListHeight)
        My.Settings.SET_START_MENU = DF.fnComboData(cboStratMenu)
        My.Settings.SET_EstimateDiv = DF.fnGetRadioValue(rdoEstimateDiv)
        My.Settings.Save()

        DF.fnSetAutoStart(mdGlobalVars.VAR_PROGRAM_CODE, chkAutoStart.Checked)

        ' Access or security errors here are ignored, so OK still closes the dialog.
        Try
            Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.CreateSubKey("")
            End Using
        Catch ex As UnauthorizedAccessException
        Catch ex As System.Security.SecurityException
        End Try

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Private Sub btnInitListSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInitListSize.Click
        Dim dt As New DataSet("ListViewConfig")
        Dim rPath As String = System.Windows.Forms.Application.StartupPath + "\XML\ListSize.xml"
        Try
            ' If the file is missing, nothing changes and no message appears.
            If (IO.File.Exists(rPath)) Then
                dt.ReadXml(rPath)
                dt.Tables("ListViewSize").Rows.Clear()

                Dim Row As DataRow = dt.Tables("ListViewSize").NewRow
                With Row
                    .Item("FormName") = ""
                    .Item("ListName") = ""
                    .Item("Width") = ""
                End With

                dt.Tables("ListViewSize").Rows.Add(Row)
                dt.WriteXml(rPath)
                MsgBox("리스트의 항목 사이즈와 순서가 초기화 되었습니다.", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' Read, write or missing-table errors are reported under the form caption.
            FUNC_REPORT.fnErrorReport(Me.Text(), ex)
        End Try
    End Sub
End Class
