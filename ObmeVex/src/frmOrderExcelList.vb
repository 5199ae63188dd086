' Shows spreadsheet-order entries in a dialog, with a detail list for the selected entry, so the
' caller can get that entry's date and order indices. The upper list comes from a stored procedure
' filtered by company, member, keyword and date range. Selecting one row stores its DateIdx and
' OrderExcelIdx in the form fields and reloads the lower list with them. Load must set
' blnFormLoadComplete before either list fills. Confirming sets DialogResult OK, and the caller
' then reads the two indices through the public getters.
Imports Quariza

Public Class frmOrderExcelList

#Region "변수 선언"
    ''' <summary>
    ''' Both indices hold the last single selection and are passed to the detail query and the
    ''' getters; 0 means no entry has been picked since the last reload.
    ''' </summary>
    Dim intDateIdx As Integer = 0
    Dim intOrderExcelIdx As Integer = 0

#End Region

#Region "Function"

    Private Sub fnUpdateList_Left(ByVal lvListItem As Quariza.VistaList)
        ' Both fill routines do nothing until Load has set this flag, so events raised while the
        ' form is starting cannot query the database.
        If blnFormLoadComplete = False Then Exit Sub
        Dim intSelectedIndex As Integer = -1
        Me.Cursor = Cursors.WaitCursor
        Try
            ' A new search drops the old selection, so the getters return 0 and the detail list is
            ' empty until a row is picked again.
            intDateIdx = 0
            intOrderExcelIdx = 0
            lvDetail.Items.Clear()
            ' dtDataTable is shared with the detail routine, which overwrites it, so each row's
            ' data is kept in its item Tag instead.
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_OrderExcel_SELECT_For_List", New System.Data.SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                                                            New System.Data.SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                                                                                            New System.Data.SqlClient.SqlParameter("@Keyword", txtKeyword.Text),
                                                                                            New System.Data.SqlClient.SqlParameter("@StartDate", dtpDate.fnGetStartDate()),
                                                                                            New System.Data.SqlClient.SqlParameter("@EndDate", dtpDate.fnGetEndDate()))
            lvListItem.BeginUpdate()
            lvListItem.Items.Clear()
            If dtDataTable.Rows.Count > 0 Then
                For Each dr As DataRow In dtDataTable.Rows
                    With lvListItem.Items.Add(DF.fnFormatDate(CDate(dr("DoDate")), DF.DateFormat.yyyy_MM_dd), 0)
                        .UseItemStyleForSubItems = False
                        ' The selection handler reads DateIdx and OrderExcelIdx back from this
                        ' tag, so the row must be stored whole.
                        .Tag = New MyCode("", dr)

                        .SubItems.Add(dr("OrderExcelTitle").ToString)
                        .SubItems.Add(DF.fnFormatComma(dr("ServingCount").ToString, 2, False, False))
                        .SubItems.Add(dr("EtcMemo").ToString)

                        If MyCode.fnCtype(.Tag).fnText = lvListItem.fnCurrentListItemKey Then
                            intSelectedIndex = .Index
                        End If
                    End With
                Next
            End If
        Catch ex As Exception
            ' Errors are reported rather than rethrown, so a failed query leaves the list empty
            ' instead of closing the form.
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            ' This runs in Finally so that the list is redrawn and the cursor restored even after
            ' an error.
            lvListItem.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Loads the lines of the entry chosen by intDateIdx and intOrderExcelIdx into the given list,
    ''' replacing its contents.
    ''' </summary>
    Private Sub fnUpdateList_Detail(ByVal lvListItem As Quariza.VistaList)
        If blnFormLoadComplete = False Then Exit Sub
        Dim intIndex As Integer = 1
        Me.Cursor = Cursors.WaitCursor
        Try
            dtDataTable = fnGetExecProcSELECT(Me.Text, "USP_Do_OrderExcel_Detail_SELECT",
                                                                    New System.Data.SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                                                    New System.Data.SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx),
                                                                    New System.Data.SqlClient.SqlParameter("@DateIdx", intDateIdx),
                                                                    New System.Data.SqlClient.SqlParameter("@OrderExcelIdx", intOrderExcelIdx))
            lvListItem.BeginUpdate()

            lvListItem.Items.Clear()
            If dtDataTable.Rows.Count > 0 Then
                For Each dr As DataRow In dtDataTable.Rows
                    ' The first column is a running row number that does not come from the data,
                    ' so three rows show 1, 2 and 3.
                    With lvListItem.Items.Add(intIndex.ToString, 0)
                        .UseItemStyleForSubItems = False
                        .Tag = New MyCode("", dr)

                        ' A null ReserveDate becomes an empty string, which CDate cannot convert,
                        ' so that cell is left empty.
                        .SubItems.Add(If(String.IsNullOrEmpty(dr("ReserveDate").ToString), "", DF.fnFormatDate(CDate(dr("ReserveDate").ToString))))
                        .SubItems.Add(dr("GoodsCode").ToString)
                        .SubItems.Add(dr("BidGoodsName").ToString)
                        .SubItems.Add(dr("BidGoodsStd").ToString)
                        .SubItems.Add(dr("Unit").ToString)
                        .SubItems.Add(DF.fnFormatComma(dr("GoodsCount").ToString(), 2, False, False))
                        .SubItems.Add(DF.fnFormatComma(dr("GoodsPriceOrder").ToString, 2, False, False))
                        .SubItems.Add(dr("SchoolName").ToString)
                        .SubItems.Add(dr("DetailMemo").ToString)
                        .SubItems.Add(dr("FoodGroup").ToString)
                        .SubItems.Add(dr("FoodName").ToString)
                        .SubItems.Add(dr("BidGoodsCompany").ToString)
                        .SubItems.Add(dr("BidNation").ToString)
                        .SubItems.Add(dr("BidGoodsMemo").ToString)

                        intIndex = intIndex + 1

                    End With

                Next

            End If

        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            lvListItem.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Function fnSave() As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Returns True only when the list selection passes the CheckTheSameItem check, which blocks
    ''' confirmation otherwise.
    ''' </summary>
    Private Function fnDataVelidate() As Boolean
        Dim blnReturn As Boolean = True

        blnReturn = lvList.fnValidListSelect(DF.ValidListItem.CheckTheSameItem, "")
        If blnReturn = False Then
            Return False
        End If
        Return blnReturn
    End Function

#End Region

#Region "Form Control Event"
    Private Sub frmLoad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The flag is set before the first fill, because fnUpdateList_Left exits at once while
            ' it is False.
            blnFormLoadComplete = True
            fnUpdateList_Left(lvList)
        Catch ex As Exception
            Call FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    Private Sub lvList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvList.SelectedIndexChanged
        ' With no row or several rows selected, only the current key is cleared, so the indices
        ' and the detail list keep their earlier values.
        If CType(sender, ListView).SelectedItems.Count = 0 Or CType(sender, ListView).SelectedItems.Count > 1 Then
            CType(sender, Quariza.VistaList).fnCurrentListItemKey = ""
        Else
            If CType(sender, ListView).SelectedItems.Count = 0 Or CType(sender, ListView).SelectedItems.Count > 1 Then
                CType(sender, Quariza.VistaList).fnCurrentListItemKey = ""
            Else
                Try
                    ' Only a MyCode tag carries the two indices; any other tag, or a failed
                    ' conversion in the Catch below, sets the order index to 0.
                    If CType(sender, Quariza.VistaList).SelectedItems(0).Tag.GetType.ToString = "Quariza.MyCode" Then
                        With CType(sender, Quariza.VistaList)
                            .fnCurrentListItemKey = MyCode.fnCtype(.SelectedItems(0).Tag).fnText
                            intDateIdx = CInt(MyCode.fnCtype(.SelectedItems(0).Tag).fnCode("DateIdx"))
                            intOrderExcelIdx = CInt(MyCode.fnCtype(.SelectedItems(0).Tag).fnCode("OrderExcelIdx"))
                        End With
                    Else
                        intOrderExcelIdx = 0
                    End If
                Catch ex As Exception
                    intOrderExcelIdx = 0
                Finally

                End Try
                ' The detail list reloads even when the tag could not be read, and in that case it
                ' uses an order index of 0.
                fnUpdateList_Detail(lvDetail)
            End If
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvList.DoubleClick, btnSave2.Click
        ' The button stays disabled while validation runs, which stops repeat clicks, and both
        ' exit paths enable it again.
        btnOK.Enabled = False
        If fnDataVelidate() = False Then
            btnOK.Enabled = True
            Exit Sub
        End If
        ' Setting DialogResult ends a dialog shown with ShowDialog, and the caller then reads the
        ' indices from the getters.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        btnOK.Enabled = True
    End Sub

    ''' <summary>
    ''' The search button and Enter in the keyword box both reload the list with the current keyword
    ''' and date range.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click, txtKeyword.evKeyEnter
        fnUpdateList_Left(lvList)
    End Sub

#End Region

#Region "Function 반환"
    ''' <summary>
    ''' Returns 0 until a single row has been selected after the last reload.
    ''' </summary>
    Public Function fnGetDateIdx() As Integer
        Return intDateIdx
    End Function

    Public Function fnGetOrderExcelIdx() As Integer
        Return intOrderExcelIdx
    End Function
#End Region

End Class
