Imports System.Data.SqlClient

''' <summary>
''' Zip code and address search (road-name address when blnRoadTF, lot-number address otherwise):
''' the keyword (a road, building or district name) is looked up through
''' PJ_PublicServiceDB..USP_ZipRoad_SELECT, which returns ZipCode and Address. After OK the caller
''' reads the picked zip code and address and the detail address typed under it.
''' </summary>
Public Class frmZipRoad

    Private strConnectionString As String = ""
    Private blnRoadTF As Boolean = True
    ''' <summary>
    ''' Filled only by btnOk_Click. After Cancel, this and strAddress1 stay "".
    ''' </summary>
    Private strZip As String = ""
    Private strAddress1 As String = ""

    Public Sub New(ByVal ConnectionString As String, ByVal strTitle As String, ByVal strKeyword As String, ByVal strAddress2 As String, ByVal RoadTF As Boolean, ByVal ico As Icon)

        ' 이 호출은 디자이너에서 필요합니다.
        InitializeComponent()

        ' InitializeComponent()를 호출한 다음에 초기화 코드를 추가하십시오.
        strConnectionString = ConnectionString
        blnRoadTF = RoadTF
        ' With an empty title, the designer's title is kept.
        If strTitle.Length > 0 Then Me.Text = strTitle & " - 우편번호 검색"
        If ico IsNot Nothing Then Me.Icon = ico
        ' The caller's keyword and detail address are only pre-filled here; no search runs until
        ' the button or Enter.
        txtKeyword.Text = strKeyword
        txtAddress2.Text = strAddress2
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        ' A blank or whitespace-only keyword stops here, before any database call.
        If txtKeyword.Text.Trim.Length = 0 Then
            MsgBox("검색할 도로명, 건물명 또는 지번을 입력하세요.", MsgBoxStyle.Exclamation, Me.Text)
            txtKeyword.Focus()
            Exit Sub
        End If
        Try
            Dim dtZip As DataTable = DF.fnGetExecProcSELECT(False, strConnectionString, Me.Text, "PJ_PublicServiceDB..USP_ZipRoad_SELECT",
                                                            New SqlParameter("@Keyword", txtKeyword.Text.Trim),
                                                            New SqlParameter("@RoadTF", blnRoadTF))
            ' Earlier results are cleared only once the query has succeeded. If it throws, the old
            ' list stays.
            lvZip.Items.Clear()
            For Each dr As DataRow In dtZip.Rows
                ' The zip code is the item text and the address is sub-item 1; btnOk_Click reads
                ' them back at those positions.
                lvZip.Items.Add(dr("ZipCode").ToString).SubItems.Add(dr("Address").ToString)
            Next
            If lvZip.Items.Count = 0 Then MsgBox("검색된 주소가 없습니다.", MsgBoxStyle.Information, Me.Text)
        Catch ex As Exception
            fnErrorReportQuariZa(Me.Text, ex)
        End Try
    End Sub

    Private Sub txtKeyword_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtKeyword.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The Enter key is consumed here and goes no further as a keypress.
            e.SuppressKeyPress = True
            btnSearch.PerformClick()
        End If
    End Sub

    Private Sub lvZip_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvZip.DoubleClick
        ' Double-clicking only moves on to the detail address. The choice still needs OK.
        txtAddress2.Focus()
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        If lvZip.SelectedItems.Count = 0 Then
            MsgBox("주소를 선택하세요.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' The first selected row gives the zip code and address.
        strZip = lvZip.SelectedItems(0).Text
        strAddress1 = lvZip.SelectedItems(0).SubItems(1).Text
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Public ReadOnly Property fnGetZip As String
        Get
            Return strZip
        End Get
    End Property

    Public ReadOnly Property fnGetAddress1 As String
        Get
            Return strAddress1
        End Get
    End Property

    ''' <summary>
    ''' Read live from the text box, trimmed, so the caller must read it before the form is
    ''' disposed.
    ''' </summary>
    Public ReadOnly Property fnGetAddress2 As String
        Get
            Return txtAddress2.Text.Trim
        End Get
    End Property

End Class
