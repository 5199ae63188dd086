' Checks the selected rows of the order grid before an order is saved or cancelled, and restores
' the grid layout when the form loads. The save check first reads the company's order close time
' and weekday/weekend order flags from a stored procedure. It then makes three passes over the
' visible selected rows. The first fills defaults and stops at the first unsaved menu, unmatched
' product or bad reserve date. The second rejects zero quantities, and the third requires at least
' one row with no estimate yet. Rows past the close time are flagged as unorderable instead of
' being rejected, which changes only the wording of the final confirmation.
Imports Quariza
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class frmMenuManager2
    Inherits ObmeVex.frm1MdiChildParentNew

    Private Function fnDataVelidateSaveOrder() As Boolean
        Dim _rtnBln As Boolean = True
        Dim _dataOK As Boolean = False
        Dim _rcvIdx As Integer = 0
        Dim increase As Integer = 0
        Dim moneyTotSum As Single = 0
        Dim _dr As DataRow = Nothing
        Dim _sDate As Date = Now
        Dim blnPastCloseTime As Boolean = False
        '-------------------------------------------------------------------
        Try
            ' The server time in this row drives the default delivery date and the close-time
            ' test. If the call fails, the error is reported, _sDate stays at Now and the flags
            ' keep their earlier values.
            _dr = fnGetExecProcDataRow(Me.Text, "USP_Company_SELECT_FOR_OrderCloseTime",
                                    New SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                               New SqlParameter("@MemberIdx", VAR_MEMBER_Idx))
            _sDate = _dr("TImeNow")
            dtOrderCloseTime = _dr("OrderCloseTime")
            blnJobSatTF = _dr("JobSatTF")
            blnJobSunTF = _dr("JobSunTF")
            blnCheckSatTF = _dr("CheckSatTF")
            blnCheckSunTF = _dr("CheckSunTF")
            blnOrderSatTF = _dr("OrderSatTF")
            blnOrderSunTF = _dr("OrderSunTF")
            blnOrderAfterTF = _dr("OrderAfterTF")
            blnOrderAutoObtain = _dr("OrderAutoObtain")
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try

        ' The first pass fills defaults and checks each selected row. It returns at the first
        ' failing row after selecting the offending cell, so the user lands on it.
        For Each myRow As DataGridViewRow In dgvList.Rows
            If myRow.IsNewRow Then Continue For
            If myRow.Visible = False Then Continue For
            If myRow.Cells(SelectTF.Index).Value = True Then
                If myRow.Cells(GoodsCount.Index).Value Is Nothing Or myRow.Cells(GoodsCount.Index).Value Is DBNull.Value Then myRow.Cells(GoodsCount.Index).Value = 0
                If myRow.Cells(DoDate.Index).Value Is Nothing OrElse myRow.Cells(DoDate.Index).Value Is DBNull.Value OrElse IsDate(myRow.Cells(DoDate.Index).Value) = False Then
                    ' A missing or unparseable delivery date defaults to the day after the server
                    ' time; for example, a server time on the 10th gives the 11th.
                    myRow.Cells(DoDate.Index).Value = DF.fnFormatDate(_sDate.AddDays(+1))
                End If
                If myRow.Cells(OrderDDay.Index).Value Is Nothing OrElse myRow.Cells(OrderDDay.Index).Value Is DBNull.Value OrElse IsNumeric(myRow.Cells(OrderDDay.Index).Value) = False Then
                    myRow.Cells(OrderDDay.Index).Value = 0
                End If
                If myRow.Cells(GoodsIdx.Index).Value Is Nothing OrElse myRow.Cells(GoodsIdx.Index).Value Is DBNull.Value OrElse IsNumeric(myRow.Cells(GoodsIdx.Index).Value) = False Then
                    myRow.Cells(GoodsIdx.Index).Value = 0
                End If
                ' A RecipeDetailIdx of 0 means the menu row has not been saved yet, so the order
                ' is blocked.
                If myRow.Cells(RecipeDetailIdx.Index).Value = 0 Then
                    fnMessageBox(DF.MessageType.warning, "저장되지 않은 메뉴입니다. 저장후 발주하세요.")
                    DF.fnGridViewCellSelect(Me.dgvList, myRow.Cells(RecipeName.Index))
                    Return False
                End If
                If myRow.Cells(GoodsIdx.Index).Value = 0 Then
                    fnMessageBox(DF.MessageType.warning, "매칭되지 않은 상품이 있습니다. 상품을 확인하세요.")
                    DF.fnGridViewCellSelect(Me.dgvList, myRow.Cells(GoodsName.Index))
                    Return False
                End If
                If IsDate(myRow.Cells(ReserveDate.Index).Value) = False Then
                    fnMessageBox(DF.MessageType.warning, "발주일을 확인하세요.")
                    DF.fnGridViewCellSelect(Me.dgvList, myRow.Cells(ReserveDate.Index))
                    Return False
                End If
                ' A reserve date before today, or more than one month after today, only asks for
                ' confirmation; declining either prompt cancels the save.
                If DF.fnFormatDate(Now) > DF.fnFormatDate(CDate(myRow.Cells(ReserveDate.Index).Value)) Then
                    DF.fnGridViewCellSelect(Me.dgvList, myRow.Cells(ReserveDate.Index))
                    If Not fnMessageBox(DF.MessageType.Confirm, "발주일이 과거 입니다. 계속하시겠습니까?") Then Return False
                End If
                If DF.fnFormatDate(Now.AddMonths(+1)) < DF.fnFormatDate(CDate(myRow.Cells(ReserveDate.Index).Value)) Then
                    DF.fnGridViewCellSelect(Me.dgvList, myRow.Cells(ReserveDate.Index))
                    If Not fnMessageBox(DF.MessageType.Confirm, "발주일이 1개월 이후 입니다. 계속하시겠습니까?") Then Return False
                End If
                ' A negative result from fnGetCloseTime means the row is past its order close
                ' time. The row still passes, but OrderAbleTF becomes False and blnPastCloseTime
                ' switches the final prompt.
                If fnGetCloseTime(CInt(myRow.Cells(OrderDDay.Index).Value), CInt(myRow.Cells(OrderDTime.Index).Value), CDate(myRow.Cells(DoDate.Index).Value), _sDate) < 0 Then
                    myRow.Cells(OrderAbleTF.Index).Value = False
                    blnPastCloseTime = True
                Else
                    myRow.Cells(OrderAbleTF.Index).Value = True
                End If
            End If
        Next


        '주문수량 Velidate
        For Each myRow As DataGridViewRow In dgvList.Rows
            If myRow.IsNewRow Then Continue For
            If myRow.Visible = False Then Continue For
            If myRow.Cells(SelectTF.Index).Value = True Then
                If Not myRow.Cells(GoodsIdx.Index).Value Is Nothing Then
                    ' Quantity gets its own pass, so every selected row has already received its
                    ' defaults and passed the earlier checks. A count that was empty was set to 0
                    ' above, so it fails here.
                    If DF.fnFormatInteger(CStr(myRow.Cells(GoodsCount.Index).Value)) = 0 Then
                        fnMessageBox(DF.MessageType.warning, "수량을 확인하세요.")
                        DF.fnGridViewCellSelect(Me.dgvList, myRow.Cells(GoodsCount.Index))
                        Return False
                    End If
                End If
            End If
        Next

        For Each myRow As DataGridViewRow In dgvList.Rows
            If myRow.IsNewRow Then Continue For
            If myRow.Visible = False Then Continue For
            If myRow.Cells(SelectTF.Index).Value = True Then
                If Not myRow.Cells(GoodsIdx.Index).Value Is Nothing Then
                    ' Only rows with an EstimateIdx of 0 count as new order lines. A selection
                    ' made up only of rows that already have estimates is rejected below.
                    If myRow.Visible AndAlso myRow.Cells(SelectTF.Index).Value = True AndAlso myRow.Cells(EstimateIdx.Index).Value = 0 Then
                        _dataOK = True
                        Exit For
                    End If
                End If
            End If
        Next
        If Not _dataOK Then
            fnMessageBox(DF.MessageType.warning, "생성할 상품을 확인하세요. 선택된 상품이 없습니다.")
            Return False
        End If

        ' The last prompt asks the user to confirm delivery availability with the contact person
        ' when any row was past the close time. Declining either prompt cancels the save.
        If blnPastCloseTime = True Then
            If Not fnMessageBox(DF.MessageType.Confirm, "납품 가능일 이전의 상품이 있습니다. 계속하시겠습니까?" & vbCrLf & "발주후 담당자에게 연락하여 납품가능 여부를 확인해야 합니다.") Then Return False
        Else
            If Not fnMessageBox(DF.MessageType.Confirm, "발주 등록 하시겠습니까?" & vbCrLf & "발주후 발주등록과 입고내역에서 실제 내역을 확인하세요.") Then Return False
        End If

        Return _rtnBln
    End Function
    ''' <summary>
    ''' Passes only when at least one visible selected row has a positive EstimateIdx. Rows with no
    ''' GoodsIdx value are skipped.
    ''' </summary>
    Private Function fnDataVelidateDelete() As Boolean
        Dim _rtnBln As Boolean = True
        Dim _dataOK As Boolean = False
        '-------------------------------------------------------------------
        For Each myRow As DataGridViewRow In dgvList.Rows
            If myRow.Cells(GoodsIdx.Index).Value Is Nothing Then
                Continue For
            End If
            If myRow.Visible AndAlso myRow.Cells(SelectTF.Index).Value = True AndAlso myRow.Cells(EstimateIdx.Index).Value > 0 Then
                _dataOK = True
                Exit For
            End If
        Next
        If Not _dataOK Then
            fnMessageBox(DF.MessageType.warning, "취소할 상품을 확인하세요. 선택된 상품이 없습니다.")
            Return False
        End If

        Return _rtnBln
    End Function

    ''' <summary>
    ''' Restores the saved column sizes of dgvList, keyed by the form name, and then marks the form
    ''' load as complete.
    ''' </summary>
    Private Sub frmLoad_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        fnListSizeLoad(dgvList, Me.Name)
        blnFormLoadComplete = True
        '-------------------------------------------------------------------
        Try
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub

End Class
