' Drives the cart output grid form: loading, refreshing, printing, Excel export and opening edit
' or claim dialogs for the selected row. On load it restores the grid layout, hides the company
' nickname column for users without member-in authority, and reads the company's order close time
' and weekday/weekend flags into form fields through a stored procedure. Only after that does it
' set blnFormLoadComplete and fill the list. That flag makes the date-change and closing handlers
' ignore events fired before loading finishes. Every refresh path ends in fnUpdateListDetail, and
' print and export actions are logged through fnAddWorking.
Option Explicit On

Imports LandeTra.WelderoGoods
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Quariza
Imports Quariza.DF

Partial Public Class frmDoOutputCart
    Inherits frm1MdiChildParentNew

    ''' <summary>
    ''' Turns a row's BidModifyDiv code into a short change memo. rtnValPre is reset to "" before
    ''' the Select, so codes not listed (for example "N") return an empty string. If a conversion
    ''' throws, such as CDate on a null date, the error is reported and "" is returned. rtnVal is
    ''' never assigned, so the result is rtnValPre alone.
    ''' </summary>
    Public Function fnGetObtainModifyMemo2(ByVal drItem As DataRow) As String
        Dim rtnVal As String = ""
        Dim rtnValPre As String = "오류"
        Try
            rtnValPre = ""

            Select Case drItem("BidModifyDiv").ToString()
                Case "" : rtnValPre = "오류01"
                Case "A" : rtnValPre = ""
                Case "B" : rtnValPre = ""
                ' The custom format keeps only "dd" as a specifier and copies the remaining
                ' characters literally, so a ReserveDatePre on the 5th gives "이동(05일에서)".
                Case "C" : rtnValPre = "이동(" & CDate(drItem("ReserveDatePre")).ToString("dd일에서)")
                Case "D" : rtnValPre = "삭제"
                Case "E" : rtnValPre = "오류02"
                Case "F" : rtnValPre = "오류03"
                Case "G" : rtnValPre = "오류04"
                ' The text shows GoodsCount minus GoodsCountPre; with 12 and 10 it gives "증가(+2)".
                ' For "I" no "+" is added, so any sign comes from the difference itself.
                Case "H" : rtnValPre = "증가(+" & fnFormatComma((drItem("GoodsCount") - drItem("GoodsCountPre"))) & ")"
                Case "I" : rtnValPre = "감소(" & fnFormatComma((drItem("GoodsCount") - drItem("GoodsCountPre"))) & ")"
                Case "J" : rtnValPre = "오류05"
                Case "K" : rtnValPre = "오류06"
                Case "L" : rtnValPre = ""
                Case "M" : rtnValPre = "부분이동 " & drItem("ModifyMemo")
                ' Same day-only format as "C", but it is taken from DocDate rather than
                ' ReserveDatePre.
                Case "O" : rtnValPre = "선입(" & CDate(drItem("DocDate")).ToString("dd일에서)")
                Case "P" : rtnValPre = "단가변경"
            End Select

        Catch ex As Exception
            fnErrorReport("fnGetMemberInfo", ex)
        Finally

        End Try

        Return rtnValPre & rtnVal
    End Function

    Private Sub frmDoOutputCart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not blnFormLoadComplete Then Exit Sub
    End Sub

    Private Sub frmLoad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        fnListSizeLoad(Me.dgvGoods, Me.Name)

        ' Hides the nickname column unless the user holds member-in authority.
        If Not VAR_USER_AUTH_MemberIn Then
            Me.CompanyNickName.HeaderText = "CompanyNickName"
            Me.CompanyNickName.Visible = False
        End If

        Try
            ' Expects one company row. If the call or a CBool conversion fails, the error is
            ' reported, fields not yet read keep their previous values and loading continues.
            Dim drCompanyTemp As DataRow = fnGetExecProcDataRow(Me.Text, "USP_Company_SELECT_FOR_OrderCloseTime", _
                                    New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                    New SqlParameter("@MemberIdx", VAR_MEMBER_Idx))

            dtOrderCloseTime = CStr(drCompanyTemp("OrderCloseTime"))
            blnJobSatTF = CBool(drCompanyTemp("JobSatTF"))
            blnJobSunTF = CBool(drCompanyTemp("JobSunTF"))
            blnCheckSatTF = CBool(drCompanyTemp("CheckSatTF"))
            blnCheckSunTF = CBool(drCompanyTemp("CheckSunTF"))
            blnOrderSatTF = CBool(drCompanyTemp("OrderSatTF"))
            blnOrderSunTF = CBool(drCompanyTemp("OrderSunTF"))
            blnOrderAfterTF = CBool(drCompanyTemp("OrderAfterTF"))
            blnOrderAutoObtain = CBool(drCompanyTemp("OrderAutoObtain"))

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        End Try

        ' Set only after the company settings are read and before the first refresh, so
        ' date-picker events raised earlier are skipped.
        blnFormLoadComplete = True

        fnUpdateListDetail()

    End Sub

    ''' <summary>
    ''' Refresh button, search button and Enter in the keyword box all share this handler.
    ''' </summary>
    Private Sub btnParentRefresh_Click(sender As Object, e As EventArgs) Handles btnParentRefresh.Click, btnSearch.Click, txtKeyword.evKeyEnter
        fnUpdateListDetail()
    End Sub

    '검색기간을 수정하면 리스트 업데이트
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate.evDateValueChanged
        If blnFormLoadComplete = False Then Exit Sub
        fnUpdateListDetail()
    End Sub


    Private Sub btnPrintLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParentPrint.Click
        Try

            ' The report subtitle is the picker's start and end dates, and the footer is the
            ' current print date.
            Dim rptGrid As New DF_DATAGRID_PRINT2(Me.Text, Me.dgvGoods, Me.Text, _
                    dtpDate.fnGetStartDate.ToString("검색기간 yyyy년 MM월 dd일 ~ ") & dtpDate.fnGetEndDate.ToString("yyyy년 MM월 dd일"), _
                    "", "", "", True, _
                    VAR_COMPANY_TITLE, "", Now.ToString("출력일자 yyyy년 MM월 dd일"), 6, 7, True, "", 1)
            rptGrid.fnPrintDocument()
            fnAddWorking(Me.Text, WorkingLogDiv.Run, "리스트 출력")
        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnParentExcel.Click
        fnExcelOutput(Me.dgvGoods, Me.Text)
        fnAddWorking(Me.Text, WorkingLogDiv.Run, "리스트 엑셀출력")
    End Sub

    '장바구니 출력 2015.05.22
    Private Sub btnPrintDetail2_Click(sender As Object, e As EventArgs) Handles btnPrintDetail2.Click
        ' Sends the grid, the cart table dtCart and the selected order division to the shared cart
        ' print routine.
        fnPrintCart(dgvGoods, dtCart, Me, dtpDate, 22, True, False, "", fnGetRadioValue(Me.rdoOrderDiv))
    End Sub

    '장바구니 출력
    Private Sub btnPrint2_Click(sender As Object, e As EventArgs) Handles btnParentPrint2.Click
        Dim arrItem As New ArrayList()

        Dim hstTemp As New Hashtable()

        Try
            ' Collects one print request per distinct store and reserve date, using
            ' "StoreIdx/ReserveDate" as the Hashtable key. Three rows for store 3 on the same date
            ' yield a single entry. The end time is that date string plus " 23:59:59", so the
            ' request spans the whole day.
            For Each grdr As DataGridViewRow In Me.dgvGoods.Rows
                If Not grdr.Cells(GoodsIdx.Index) Is Nothing AndAlso Not grdr.Cells(StoreIdx.Index).Value Is Nothing Then
                    If Not hstTemp.ContainsKey(grdr.Cells(StoreIdx.Index).Value.ToString() & "/" & grdr.Cells(ReserveDate.Index).Value.ToString()) Then
                        hstTemp.Add(grdr.Cells(StoreIdx.Index).Value.ToString() & "/" & grdr.Cells(ReserveDate.Index).Value.ToString(), 0)
                        arrItem.Add(New MyCode("", _
                                                grdr.Cells(StoreIdx.Index).Value, _
                                                VAR_MEMBER_Idx, _
                                                0, _
                                                grdr.Cells(ReserveDate.Index).Value, _
                                                grdr.Cells(ReserveDate.Index).Value.ToString() & " 23:59:59", _
                                                True, ""))
                    End If
                End If
            Next
            ' An empty or unloaded grid produces no requests, so the user is asked to search
            ' first.
            If arrItem.Count = 0 Then
                fnMessageBox(MessageType.msgNotEdit, "조회후 출력 하세요.")
                Exit Sub
            End If

            ' Product name, memo, standard, unit, order division and zero-count/zero-price options
            ' come straight from the option panel controls.
            Dim prtObtainPrint As New clsPrintObtainPrint(Me.Icon, arrItem, Me.lvPrint, "", True, Me.rdoGoodsName_A.Checked, fnGetRadioValue(Me.rdoGoodsMemo), fnGetRadioValue(Me.rdoGoodsStd), Me.rdoUnit_A.Checked, fnGetRadioValue(Me.rdoOrderDiv), False, Me.chkShowZeroCount.Checked, Me.chkShowZeroPrice.Checked)
            prtObtainPrint.fnPrintDocument()
            fnAddWorking(Me.Text, WorkingLogDiv.Print, "납품서 출력:두탑오더")

        Catch ex As Exception
            fnErrorReport(Me.Text, ex)
        Finally
        End Try
    End Sub

    Private Sub btnOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOption.Click
        ' Toggles the option panel and brings it to the front when it is shown, so it is not
        ' hidden behind other controls.
        Me.pnlOptionDetail.Visible = Not Me.pnlOptionDetail.Visible
        If Me.pnlOptionDetail.Visible Then
            Me.pnlOptionDetail.BringToFront()
        End If
    End Sub

    Private Sub btnParentInit_Click(sender As Object, e As EventArgs) Handles btnParentInit.Click
        ' With no current cell, nothing happens and no message is shown.
        If dgvGoods.CurrentCell Is Nothing Then Exit Sub

        Dim grdrTemp As DataGridViewRow = dgvGoods.Rows(dgvGoods.CurrentCell.RowIndex)
        ' Rows whose DetailIdx cell is Nothing are ignored.
        If Not grdrTemp.Cells(Me.DetailIdx.Index).Value Is Nothing Then
            ' Rows with a pending modification request (ModifyOrderTF not 0) cannot be edited.
            If grdrTemp.Cells(Me.ModifyOrderTF.Index).Value <> 0 Then
                fnMessageBox(MessageType.msgNotEdit, "수정 요청중인 자료는 수정 할 수 없습니다.")
                Exit Sub
            End If
            ' Merged rows only produce a warning, and editing still proceeds.
            If grdrTemp.Cells(Me.OrderCount.Index).Value <> 1 Then
                fnMessageBox(MessageType.msgNotEdit, "상품이 병합된 행입니다. 수량을 확인하세요.")
            End If
            ' The edit dialog receives DetailIdxPre, not DetailIdx.
            Dim frmTemp As New frmDoOutputCartModify(CInt(grdrTemp.Cells(DateIdx.Index).Value), CInt(grdrTemp.Cells(ObtainIdx.Index).Value), CInt(grdrTemp.Cells(Me.DetailIdxPre.Index).Value))
            ' The list is reloaded only when the dialog returns OK.
            If frmTemp.ShowDialog() = Windows.Forms.DialogResult.OK Then
                fnUpdateListDetail()
            End If
        End If
        grdrTemp = Nothing

    End Sub

    ''' <summary>
    ''' Opens claim registration for the selected row. Unlike the edit path, there is no
    ''' pending-request check.
    ''' </summary>
    Private Sub btnParentSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParentSave.Click
        If dgvGoods.CurrentCell Is Nothing Then
            fnMessageBox(MessageType.msgNeedSelectItem, "상품을 선택하세요.")
            Exit Sub
        End If

        Dim grdrTemp As DataGridViewRow = dgvGoods.Rows(dgvGoods.CurrentCell.RowIndex)
        If Not grdrTemp.Cells(Me.DetailIdx.Index).Value Is Nothing Then
            If grdrTemp.Cells(Me.OrderCount.Index).Value <> 1 Then
                fnMessageBox(MessageType.msgNotEdit, "상품이 병합된 행입니다. 수량을 확인하세요.")
            End If
            ' The claim form receives DetailIdx. The list is not reloaded afterwards, whatever the
            ' dialog result.
            Dim frmTemp As New frmClaimReg(0, 0, CInt(grdrTemp.Cells(DateIdx.Index).Value), CInt(grdrTemp.Cells(ObtainIdx.Index).Value), CInt(grdrTemp.Cells(Me.DetailIdx.Index).Value))
            If frmTemp.ShowDialog() = Windows.Forms.DialogResult.OK Then
            End If
        End If
        grdrTemp = Nothing

    End Sub

End Class
