' Fills WinForms combo boxes with selectable entries, either from stored procedures or from fixed
' code lists. Most public functions are thin wrappers that choose a procedure, a leading "all"
' caption and parameters, then call fnSetAutoCombo. fnSetAutoCombo runs the procedure, rebuilds
' the item list, sizes the drop-down and returns the fetched table so callers can reuse the rows.
' Each entry is a MyCode pairing display text with a value: the whole DataRow for fetched rows, or
' a single-letter code for fixed lists. The fixed-list subs append to whatever items are already
' present instead of clearing them.
Imports Quariza.DF
Imports System.Windows.Forms
Imports Quariza
Imports ObmeVex.MODULE_SHARE

''' <summary>
''' With no access modifier the module is Friend, visible only inside its own assembly.
''' </summary>
Module FUNC_SETCOMBO

    ''' <summary>
    ''' Setting ComboBox for Def_Address 지역대분류
    ''' (MakeDate:2013-11-06)
    ''' </summary>
    ''' <param name="cboTarget"></param>
    ''' <param name="blnAllTF"></param>
    ''' <remarks></remarks>
    Public Function fnSetComboDefAddressSido(ByVal cboTarget As ComboBox, ByVal blnAllTF As Boolean) As DataTable
        ' When blnAllTF is False the caption is empty, so no leading entry is added; here that
        ' entry's value is an empty string, whereas the SidoGun and Idx variants use 0.
        Return fnSetAutoCombo("USP_Def_Address_SELECT", cboTarget, IIf(blnAllTF, "지역", ""), "")
    End Function

    ''' <summary>
    ''' Setting ComboBox for Def_Address 지역대분류군
    ''' (MakeDate:2013-11-06)
    ''' </summary>
    ''' <param name="cboTarget"></param>
    ''' <param name="blnAllTF"></param>
    ''' <remarks></remarks>
    Public Function fnSetComboDefAddressSidoGun(ByVal cboTarget As ComboBox, ByVal blnAllTF As Boolean) As DataTable
        Return fnSetAutoCombo("USP_Def_Address_SELECT_FOR_Sido", cboTarget, IIf(blnAllTF, "지역", ""), 0)
    End Function

    ''' <summary>
    ''' Setting ComboBox for Def_Address ALL with AddressIdx
    ''' (MakeDate:2013-11-06)
    ''' </summary>
    ''' <param name="cboTarget"></param>
    ''' <param name="strAddress1"></param>
    ''' <param name="blnAllTF"></param>
    ''' <remarks></remarks>
    Public Function fnSetComboDefAddressIdx(ByVal cboTarget As ComboBox, ByVal strAddress1 As String, ByVal blnAllTF As Boolean, Optional strAllText As String = "지역 소분류") As DataTable
        ' Rows are limited to those matching the given top-level region through @Address1.
        Return fnSetAutoCombo("USP_Def_Address_SELECT", cboTarget, IIf(blnAllTF, strAllText, ""), 0, _
                             New SqlClient.SqlParameter("@Address1", strAddress1))
    End Function

    Public Function fnSetComboBidType(ByVal cboTarget As ComboBox, ByVal blnAllTF As Boolean) As DataTable
        ' The database..procedure form calls a procedure in another database over the same
        ' connection, under its default schema.
        Return fnSetAutoCombo("CRM_FoodDB..USP_Ad_Bid_SELECT_BidType", cboTarget, IIf(blnAllTF, "공고 구분", ""), "")
    End Function

    Public Function fnSetComboBidPoliceType(ByVal cboTarget As ComboBox, ByVal blnAllTF As Boolean) As DataTable
        Return fnSetAutoCombo("CRM_FoodDB..USP_Def_BidData_PoliceType_SELECT", cboTarget, IIf(blnAllTF, "신고 구분", ""), "")
    End Function

    Public Function fnSetComboBidGoodsType(ByVal cboTarget As ComboBox, ByVal blnAllTF As Boolean) As DataTable
        Return fnSetAutoCombo("CRM_FoodDB..USP_Def_BidData_BidGoodsType_SELECT", cboTarget, IIf(blnAllTF, "물건 종류", ""), "")
    End Function

    Public Function fnSetComboSchoolKind(ByVal cboTarget As ComboBox, ByVal blnAllTF As Boolean) As DataTable
        Return fnSetAutoCombo("CRM_FoodAdDB..USP_Def_SchoolKind_SELECT", cboTarget, IIf(blnAllTF, "학교종류", ""), "")
    End Function

    Public Function fnSetComboBoardCode(ByVal cboTarget As ComboBox, ByVal blnAllTF As Boolean) As DataTable
        ' @MarketWriteTF is always True here, so the filter it controls is fixed for this combo.
        Return fnSetAutoCombo("CRM_FoodAdDB..USP_Def_Board_SELECT", cboTarget, IIf(blnAllTF, "전체글보기", ""), "", _
                              New SqlClient.SqlParameter("@MarketWriteTF", True))
    End Function


    ''' <summary>
    ''' 시간구분
    ''' (MakeDate:2014-11-25)
    ''' </summary>
    ''' <param name="cboTarget"></param>
    ''' <param name="blnAllTF"></param>
    ''' <remarks></remarks>
    Public Function fnSetComboTimeDivIdx(ByVal cboTarget As ComboBox, ByVal blnAllTF As Boolean) As DataTable
        ' The list is scoped to the session's company and member.
        Return fnSetAutoCombo("USP_Do_Recipe_TimeDiv_SELECT_FOR_Combo", cboTarget, IIf(blnAllTF, "시간구분", ""), 0,
                             New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                             New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx)
                             )
    End Function

    ''' <summary>
    ''' 주/부식구분
    ''' (MakeDate:2014-11-25)
    ''' </summary>
    ''' <param name="cboTarget"></param>
    ''' <param name="blnAllTF"></param>
    ''' <remarks></remarks>
    Public Function fnSetComboFoodDivIdx(ByVal cboTarget As ComboBox, ByVal blnAllTF As Boolean) As DataTable
        Return fnSetAutoCombo("USP_Do_Recipe_FoodDiv_SELECT_FOR_Combo", cboTarget, IIf(blnAllTF, "주/부식구분", ""), 0,
                                New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY),
                                New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx)
                                )
    End Function

    ''' <summary>
    ''' 상품분류
    ''' (MakeDate:2017-04-06)
    ''' </summary>
    ''' <param name="cboTarget"></param>
    ''' <param name="blnAllTF"></param>
    ''' <remarks></remarks>
    Public Function fnSetComboGoodsGroupIdx(ByVal cboTarget As ComboBox, ByVal blnAllTF As Boolean) As DataTable
        ' Only the company key scopes this list.
        Return fnSetAutoCombo("USP_Goods_Group_SELECT", cboTarget, IIf(blnAllTF, "상품분류", ""), 0,
                               New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY)
                               )
    End Function

    ''' <summary>
    ''' Setting ComboBox by Procedure
    ''' (MakeDate:2014-12-18)
    ''' </summary>
    ''' <param name="TargetCombo"></param>
    ''' <param name="AllText"></param>
    ''' <remarks></remarks>
    Public Function fnSetAutoCombo(ByVal Proc As String, ByVal TargetCombo As ComboBox, ByVal AllText As String, ByVal AllTextValue As Object, ByVal ParamArray pa() As SqlClient.SqlParameter) As DataTable
        ' Starts as an empty table, so the caller still receives a table if the fetch throws.
        Dim dtbProcData As New DataTable            '프로시저에서 데이터를 읽기위한 테이블
        Try
            ' The fetch runs before the list is cleared, so if it throws the combo keeps its
            ' earlier items.
            dtbProcData = fnGetExecProcSELECT("fnSetAutoCombo", Proc, pa)

            ' BeginUpdate suspends redrawing while items are rebuilt; EndUpdate in the Finally
            ' block runs even after an error, so painting resumes.
            TargetCombo.BeginUpdate()
            TargetCombo.Items.Clear()

            ' The caption goes first so that selecting index 0 below picks it.
            If AllText.Length > 0 Then
                TargetCombo.Items.Add(New MyCode(AllText, AllTextValue))
            End If

            If dtbProcData.Rows.Count > 0 Then
                For Each dtr As DataRow In dtbProcData.Rows
                    ' Column 1 of each row is the shown text, so the procedure must return at
                    ' least two columns; the entry's value is the whole row.
                    TargetCombo.Items.Add(New MyCode(dtr.Item(1).ToString, dtr))
                    ' The drop-down only widens here, at 13 pixels per character, and a wider
                    ' setting from an earlier fill is kept; a 20-character entry asks for 260.
                    If TargetCombo.DropDownWidth < dtr.Item(1).ToString.Length * 13 Then
                        TargetCombo.DropDownWidth = dtr.Item(1).ToString.Length * 13 '문자 길이 *13 이 드롭다운 넓이
                    End If
                Next
                ' Next the width is raised to at least the combo's own width, or cut to 400 when
                ' it exceeds both; a 40-character entry gives 520, which becomes 400 on a
                ' 150-pixel combo.
                If TargetCombo.DropDownWidth < TargetCombo.Width Then
                    TargetCombo.DropDownWidth = TargetCombo.Width
                ElseIf TargetCombo.DropDownWidth > TargetCombo.Width And TargetCombo.DropDownWidth > 400 Then
                    TargetCombo.DropDownWidth = 400
                End If
            End If
        Catch ex As Exception
            ' Errors are reported, not rethrown, and the selection and enabling steps below still
            ' run.
            fnErrorReport("FUNC_SETCOMBO::fnSetAutoCombo", ex)
        Finally
            TargetCombo.EndUpdate()
        End Try

        If TargetCombo.Items.Count > 0 Then
            TargetCombo.SelectedIndex = 0
        End If

        ' An empty combo is disabled so no empty list can be opened.
        If TargetCombo.Items.Count = 0 Then
            TargetCombo.Enabled = False
        Else
            TargetCombo.Enabled = True
        End If

        Return dtbProcData
    End Function

    ''' <summary>
    ''' Items are appended without clearing, so a second call duplicates them; the caption carries
    ''' an empty value and statuses carry A to D.
    ''' </summary>
    Public Sub fnSetComboEstimateStatus(ByVal TargetCombo As ComboBox, ByVal AllTF As Boolean)
        With TargetCombo.Items
            If AllTF Then
                .Add(New MyCode("발주상태", ""))
            End If
            .Add(New MyCode("확인중", "A"))
            .Add(New MyCode("확인", "B"))
            .Add(New MyCode("완료", "C"))
            .Add(New MyCode("삭제요청", "D"))
        End With
        ' Index 0 is the caption when AllTF is True, otherwise the first status.
        TargetCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Same append-without-clearing pattern, with the group kinds coded A to C.
    ''' </summary>
    Public Sub fnSetComboGroupDiv(ByVal TargetCombo As ComboBox, ByVal AllTF As Boolean)
        With TargetCombo.Items
            If AllTF Then
                .Add(New MyCode("종류", ""))
            End If
            .Add(New MyCode("일반", "A"))
            .Add(New MyCode("양념", "B"))
            .Add(New MyCode("소모품", "C"))
        End With
        TargetCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' 사용여부
    ''' (MakeDate:2018-06-30)
    ''' </summary>
    ''' <param name="cboTarget"></param>
    ''' <param name="blnAllTF"></param>
    ''' <remarks></remarks>
    Public Sub fnSetComboProcess(ByVal cboTarget As ComboBox, ByVal blnAllTF As Boolean)
        ' The caption is added before the fixed entries so index 0 selects it, as in the other
        ' fixed lists.
        If blnAllTF = True Then
            cboTarget.Items.Add(New MyCode("사용여부", ""))
        End If
        With cboTarget.Items
            .Add(New MyCode("사용", "A"))
            .Add(New MyCode("중지", "B"))
        End With
        cboTarget.SelectedIndex = 0
    End Sub
End Module
