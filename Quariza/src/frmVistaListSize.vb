Imports System.Data.SqlClient

''' <summary>
''' Column layout of a VistaGrid or VistaList, saved in the database per company, keys, form and list
''' (the rows USP_Cfg_ListSize_Select reads back: ColumnName, ColumnWidth, DisplayIndex, ShowTF,
''' FrozenTF). OK: the edited layout is saved and the caller reloads it. Yes: the saved layout is
''' removed, so the designer's layout applies again from the next load.
''' </summary>
Public Class frmVistaListSize

    ''' <summary>
    ''' Form name that the saved layout is keyed on. When the caller passes "", the public
    ''' constructors fill it from the owner's form.
    ''' </summary>
    Private strFindForm As String = ""
    Private strConnectionString As String = ""
    Private strCompanyKey As String = ""
    Private strKey1 As String = ""
    Private strKey2 As String = ""
    Private strKey3 As String = ""
    Private strListName As String = ""
    ''' <summary>
    ''' One row per editable column. The dialog's grid edits these rows in place, and Save sends
    ''' each row as it stands.
    ''' </summary>
    Private dtColumns As New DataTable

    ''' <summary>
    ''' Copies the grid's current layout into dtColumns, so the dialog opens showing what the grid
    ''' shows now.
    ''' </summary>
    Public Sub New(ByVal dgvOwner As VistaGrid, ByVal FindForm As String, ByVal ConnectionString As String, ByVal CompanyKey As String, ByVal Key1 As String, ByVal Key2 As String, ByVal Key3 As String)
        Me.New(FindForm, ConnectionString, CompanyKey, Key1, Key2, Key3)
        strListName = dgvOwner.Name
        For Each col As DataGridViewColumn In dgvOwner.Columns
            ' Columns without a header of their own are not laid out by the grid (see
            ' VistaGrid.fnInitListViewColumnSizeDB).
            If col.Name <> col.HeaderText And col.HeaderText.Length > 0 Then
                ' Values are added by position and must follow the column order the private
                ' constructor defines: ColumnName, HeaderText, ShowTF, ColumnWidth, DisplayIndex,
                ' FrozenTF.
                dtColumns.Rows.Add(col.Name, col.HeaderText, col.Visible, col.Width, col.DisplayIndex, col.Frozen)
            End If
        Next
        ' The owner's form name is used only when the caller gave none. If the grid is not on a
        ' form, the name stays "".
        If strFindForm = "" AndAlso dgvOwner.FindForm IsNot Nothing Then strFindForm = dgvOwner.FindForm.Name
    End Sub

    ''' <summary>
    ''' Same as the grid constructor, but for a VistaList, whose columns have no visible or frozen
    ''' setting of their own.
    ''' </summary>
    Public Sub New(ByVal lvOwner As VistaList, ByVal FindForm As String, ByVal ConnectionString As String, ByVal CompanyKey As String, ByVal Key1 As String, ByVal Key2 As String, ByVal Key3 As String)
        Me.New(FindForm, ConnectionString, CompanyKey, Key1, Key2, Key3)
        strListName = lvOwner.Name
        For Each col As ColumnHeader In lvOwner.Columns
            ' A list column is hidden by width 0.
            dtColumns.Rows.Add(col.Name, col.Text, col.Width > 0, col.Width, col.DisplayIndex, False)
        Next
        ' A list has no frozen columns, so the frozen choice is hidden and every row is saved with
        ' FrozenTF False.
        colFrozenTF.Visible = False
        If strFindForm = "" AndAlso lvOwner.FindForm IsNot Nothing Then strFindForm = lvOwner.FindForm.Name
    End Sub

    ''' <summary>
    ''' Shared setup. The public constructors call it first through Me.New, so the table's columns
    ''' exist before they add rows.
    ''' </summary>
    Private Sub New(ByVal FindForm As String, ByVal ConnectionString As String, ByVal CompanyKey As String, ByVal Key1 As String, ByVal Key2 As String, ByVal Key3 As String)

        ' 이 호출은 디자이너에서 필요합니다.
        InitializeComponent()

        ' InitializeComponent()를 호출한 다음에 초기화 코드를 추가하십시오.
        strFindForm = FindForm
        strConnectionString = ConnectionString
        strCompanyKey = CompanyKey
        strKey1 = Key1
        strKey2 = Key2
        strKey3 = Key3

        dtColumns.Columns.Add("ColumnName", GetType(String))
        dtColumns.Columns.Add("HeaderText", GetType(String))
        dtColumns.Columns.Add("ShowTF", GetType(Boolean))
        dtColumns.Columns.Add("ColumnWidth", GetType(Integer))
        dtColumns.Columns.Add("DisplayIndex", GetType(Integer))
        dtColumns.Columns.Add("FrozenTF", GetType(Boolean))
        ' Only the columns defined in the designer appear; none are generated from dtColumns.
        dgvColumns.AutoGenerateColumns = False
        dgvColumns.DataSource = dtColumns
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Try
            ' Commits the cell still being edited, so its last value reaches dtColumns before the
            ' rows are read.
            dgvColumns.EndEdit()
            ' One save call per column. If a call throws, the error is reported and the dialog
            ' stays open, with the rows before it already saved.
            For Each dr As DataRow In dtColumns.Rows
                DF.fnGetExecProcScalar(False, strConnectionString, Me.Text, "USP_Cfg_ListSize_SAVE",
                                       New SqlParameter("@CompanyKey", strCompanyKey),
                                       New SqlParameter("@Key1", strKey1),
                                       New SqlParameter("@Key2", strKey2),
                                       New SqlParameter("@Key3", strKey3),
                                       New SqlParameter("@FormName", strFindForm),
                                       New SqlParameter("@ListName", strListName),
                                       New SqlParameter("@ColumnName", dr("ColumnName")),
                                       New SqlParameter("@ColumnWidth", dr("ColumnWidth")),
                                       New SqlParameter("@DisplayIndex", dr("DisplayIndex")),
                                       New SqlParameter("@ShowTF", dr("ShowTF")),
                                       New SqlParameter("@FrozenTF", dr("FrozenTF")))
            Next
            ' OK tells the caller to reload the layout it just saved.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        End Try
    End Sub

    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReset.Click
        Try
            ' Same keys as the save, without a column name, so the whole saved layout of this list
            ' is removed in one call.
            DF.fnGetExecProcScalar(False, strConnectionString, Me.Text, "USP_Cfg_ListSize_DELETE",
                                   New SqlParameter("@CompanyKey", strCompanyKey),
                                   New SqlParameter("@Key1", strKey1),
                                   New SqlParameter("@Key2", strKey2),
                                   New SqlParameter("@Key3", strKey3),
                                   New SqlParameter("@FormName", strFindForm),
                                   New SqlParameter("@ListName", strListName))
            ' Yes, not OK, so the caller can tell a reset apart from a save.
            Me.DialogResult = DialogResult.Yes
            Me.Close()
        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Nothing is written, and the caller keeps its current layout.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
