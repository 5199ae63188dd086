Imports System.Drawing.Printing

''' <summary>
''' Print settings asked before DF_DATAGRID_PRINT2 / DF_LIST_PRINT2 print: printer, titles,
''' orientation, font size, row height (6 narrow, 8 normal, 10 wide), all rows or only the checked
''' ones, the columns left out and the page range. The caller reads the choices after OK.
''' fnGetCfg keeps font size, row height and left-out columns ("size|height|col^col"), so the
''' next dialog given that string starts from them; "-1" is no saved choice.
''' </summary>
Public Class frmPrintConfig

    ''' <summary>
    ''' Set only by the private constructor, with Nothing turned into an empty string, and shown
    ''' read-only in lblTitleFront and lblTitleBack.
    ''' </summary>
    Private strTitleFront As String = ""
    Private strTitleBack As String = ""

    ''' <summary>
    ''' Only visible grid columns are listed, each ticked at first. fnSetCfg must run after the list
    ''' is filled, or the saved left-out columns would have nothing to untick.
    ''' </summary>
    Public Sub New(ByVal dgvList As DataGridView, ByVal strTitle As String, ByVal strTitleFront As String, ByVal strTitleBack As String,
                   ByVal strTitleUnder As String, ByVal strTitleLeft As String, ByVal strTitleCenter As String, ByVal strTitleRight As String,
                   ByVal blnWayWidth As Boolean, ByVal blnCheckOnly As Boolean, ByVal strCfg As String)
        Me.New(strTitle, strTitleFront, strTitleBack, strTitleUnder, strTitleLeft, strTitleCenter, strTitleRight, blnWayWidth, blnCheckOnly)
        For Each col As DataGridViewColumn In dgvList.Columns
            If col.Visible Then clbColumns.Items.Add(New MyCode(col.HeaderText, col.Name), True)
        Next
        fnSetCfg(strCfg)
    End Sub

    ''' <summary>
    ''' A ListView column of width 0 counts as hidden and is not offered. As with the grid, the
    ''' saved configuration is applied only once the list is filled.
    ''' </summary>
    Public Sub New(ByVal lvList As ListView, ByVal strTitle As String, ByVal strTitleFront As String, ByVal strTitleBack As String,
                   ByVal strTitleUnder As String, ByVal strTitleLeft As String, ByVal strTitleCenter As String, ByVal strTitleRight As String,
                   ByVal blnWayWidth As Boolean, ByVal blnCheckOnly As Boolean, ByVal strCfg As String)
        Me.New(strTitle, strTitleFront, strTitleBack, strTitleUnder, strTitleLeft, strTitleCenter, strTitleRight, blnWayWidth, blnCheckOnly)
        For Each col As ColumnHeader In lvList.Columns
            If col.Width > 0 Then clbColumns.Items.Add(New MyCode(col.Text, col.Name), True)
        Next
        fnSetCfg(strCfg)
    End Sub

    ''' <summary>
    ''' Shared setup for both public constructors. Each radio pair gets exactly one checked button.
    ''' The defaults are font "8" and row height index 1, the normal height of 8.
    ''' </summary>
    Private Sub New(ByVal strTitle As String, ByVal pstrTitleFront As String, ByVal pstrTitleBack As String,
                    ByVal strTitleUnder As String, ByVal strTitleLeft As String, ByVal strTitleCenter As String, ByVal strTitleRight As String,
                    ByVal blnWayWidth As Boolean, ByVal blnCheckOnly As Boolean)

        ' 이 호출은 디자이너에서 필요합니다.
        InitializeComponent()

        ' InitializeComponent()를 호출한 다음에 초기화 코드를 추가하십시오.
        strTitleFront = If(pstrTitleFront, "")
        strTitleBack = If(pstrTitleBack, "")
        lblTitleFront.Text = strTitleFront
        lblTitleBack.Text = strTitleBack
        txtTitle.Text = strTitle
        txtTitleUnder.Text = strTitleUnder
        txtTitleLeft.Text = strTitleLeft
        txtTitleCenter.Text = strTitleCenter
        txtTitleRight.Text = strTitleRight
        rdoWayWidth.Checked = blnWayWidth
        rdoWayHeight.Checked = Not blnWayWidth
        rdoChecked.Checked = blnCheckOnly
        rdoAll.Checked = Not blnCheckOnly
        rdoPageAll.Checked = True
        cboItemHeight.Items.AddRange(New Object() {New MyCode("좁게", 6), New MyCode("보통", 8), New MyCode("넓게", 10)})
        cboFontSize.SelectedItem = "8"
        cboItemHeight.SelectedIndex = 1

        Try
            ' The default printer's entry is selected if found. If none matches, SelectedIndex
            ' stays -1 and fnGetPrinter returns an empty string.
            Dim strDefault As String = New PrinterSettings().PrinterName
            For Each strPrinter As String In PrinterSettings.InstalledPrinters
                cboPrinter.Items.Add(strPrinter)
                If strPrinter = strDefault Then cboPrinter.SelectedIndex = cboPrinter.Items.Count - 1
            Next
        Catch ex As Exception
            ' No print system: the printer stays unnamed and the default one is used.
        End Try
    End Sub

    Private Sub fnSetCfg(ByVal strCfg As String)
        ' A string without exactly three "|" parts is ignored whole, so the defaults stay.
        ' Example: "9|10|Amt^Qty" selects font "9" only if the list holds it, selects the height
        ' whose value prints as "10" (index 2), and unticks Amt and Qty.
        If strCfg Is Nothing OrElse strCfg = "-1" Then Exit Sub
        Dim aryCfg As String() = strCfg.Split("|"c)
        If aryCfg.Length <> 3 Then Exit Sub
        If cboFontSize.Items.Contains(aryCfg(0)) Then cboFontSize.SelectedItem = aryCfg(0)
        For intIndex As Integer = 0 To cboItemHeight.Items.Count - 1
            If MyCode.fnCtype(cboItemHeight.Items(intIndex))(0).ToString = aryCfg(1) Then cboItemHeight.SelectedIndex = intIndex
        Next
        Dim aryNotPrint As String() = aryCfg(2).Split("^"c)
        For intIndex As Integer = 0 To clbColumns.Items.Count - 1
            ' Every listed column is set here, ticked unless its name is in the saved list, so the
            ' saved choice replaces the constructor's all-ticked state. Saved names with no
            ' matching column are ignored.
            clbColumns.SetItemChecked(intIndex, Array.IndexOf(aryNotPrint, MyCode.fnCtype(clbColumns.Items(intIndex))(0).ToString) < 0)
        Next
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler, so the page range boxes are editable only while "some
    ''' pages" is chosen.
    ''' </summary>
    Private Sub rdoPage_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdoPageAll.CheckedChanged, rdoPageSome.CheckedChanged
        nudPageFrom.Enabled = rdoPageSome.Checked
        nudPageTo.Enabled = rdoPageSome.Checked
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        ' The range is checked only in "some pages" mode. Equal bounds pass, printing one page. On
        ' failure the form stays open with its choices kept.
        If rdoPageSome.Checked AndAlso nudPageFrom.Value > nudPageTo.Value Then
            MsgBox("인쇄할 페이지 범위를 확인하세요.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Public ReadOnly Property fnGetPrinter As String
        Get
            ' Nothing is selected when no printer is installed, the printer list could not be
            ' read, or no entry matched the default.
            If cboPrinter.SelectedItem Is Nothing Then Return ""
            Return cboPrinter.SelectedItem.ToString
        End Get
    End Property

    Public ReadOnly Property fnGetPrintTitle As String
        Get
            Return txtTitle.Text
        End Get
    End Property

    Public ReadOnly Property fnGetPrintTitleUnder As String
        Get
            Return txtTitleUnder.Text
        End Get
    End Property

    Public ReadOnly Property fnGetPrintTitleLeft As String
        Get
            Return txtTitleLeft.Text
        End Get
    End Property

    Public ReadOnly Property fnGetPrintTitleCenter As String
        Get
            Return txtTitleCenter.Text
        End Get
    End Property

    Public ReadOnly Property fnGetPrintTitleRight As String
        Get
            Return txtTitleRight.Text
        End Get
    End Property

    Public ReadOnly Property fnGetWayWidth As Boolean
        Get
            Return rdoWayWidth.Checked
        End Get
    End Property

    Public ReadOnly Property fnGetFontSize As Single
        Get
            ' If no font size is selected, CSng of Nothing gives 0.
            Return CSng(cboFontSize.SelectedItem)
        End Get
    End Property

    Public ReadOnly Property fnGetItemHeight As Integer
        Get
            ' The constructor always selects an item and fnSetCfg only moves to another existing
            ' one, so this is always 6, 8 or 10.
            Return CInt(MyCode.fnCtype(cboItemHeight.SelectedItem)(0))
        End Get
    End Property

    Public ReadOnly Property fnGetAllTF As Boolean
        Get
            Return rdoAll.Checked
        End Get
    End Property

    ''' <summary>
    ''' Names of the unticked columns joined by "^".
    ''' </summary>
    Public ReadOnly Property fnGetNotPrintColumn As String
        Get
            Dim aryNotPrint As New List(Of String)
            For intIndex As Integer = 0 To clbColumns.Items.Count - 1
                ' Example: columns Name, Amt and Qty with only Amt unticked give "Amt". If all are
                ' ticked, the result is an empty string.
                If Not clbColumns.GetItemChecked(intIndex) Then aryNotPrint.Add(MyCode.fnCtype(clbColumns.Items(intIndex))(0).ToString)
            Next
            Return String.Join("^", aryNotPrint)
        End Get
    End Property

    Public ReadOnly Property fnGetCfg As String
        Get
            ' Example: font 8, normal height and Amt unticked give "8|8|Amt". Passing it back to a
            ' constructor restores these choices through fnSetCfg.
            Return fnGetFontSize.ToString & "|" & fnGetItemHeight.ToString & "|" & fnGetNotPrintColumn
        End Get
    End Property

    Public ReadOnly Property fnGetAllPageTF As Boolean
        Get
            Return rdoPageAll.Checked
        End Get
    End Property

    Public ReadOnly Property fnGetAllPageFrom As Integer
        Get
            ' Both page bounds are meaningful only when fnGetAllPageTF is False. CInt rounds the
            ' control's Decimal value.
            Return CInt(nudPageFrom.Value)
        End Get
    End Property

    Public ReadOnly Property fnGetAllPageTo As Integer
        Get
            Return CInt(nudPageTo.Value)
        End Get
    End Property

End Class
