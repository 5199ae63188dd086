' Shared helpers for forms and database access: screening of text-box input, optional encryption
' of name/value parameters, auth-code packing, small string and path utilities, and
' stored-procedure execution. fnDBConnect and fnGetExecProcSELECTOutPut either open their own
' SqlConnection from a connection string or, in the second case, reuse a caller's SqlTransaction.
' They report failures through fnErrorReportQuariZa and return Nothing instead of throwing. The
' fnUPDATE_Execute family and fnTransaction_Excute only fix some arguments before delegating to
' fnGetExecuteNonQuery or fnTransaction_ExecuteRetQuery.
Imports System.Text.RegularExpressions
Imports System.Management
Imports System.Data.SqlClient
Imports Quariza.DF
Partial Public Module mdCommonFunction
#Region "▦ SYSTEM_Common_Function ▦"
#Region "▷ TextChanged Event"
    '▩▩▩ TextChanged Event_SQLInjection ▩▩▩
    Public Sub fnTextChanged_SQLInjection(ByVal frmTarget As Windows.Forms.Form, ByVal txtTarget As System.Windows.Forms.TextBox)
        Dim strNotUseText As String
        Dim intNotUseTextLen As Integer

        ' fnNotUseText yields the disallowed text found in the box, or an empty string when there
        ' is none. Every occurrence of that text is removed, and the caret is moved back by the
        ' number of characters removed.
        strNotUseText = fnNotUseText(frmTarget.Text, txtTarget.Text)
        intNotUseTextLen = strNotUseText.Length

        If intNotUseTextLen > 0 Then
            Dim intTargetStrLen As Integer
            Dim intStartPos As Integer

            intTargetStrLen = txtTarget.Text.Length
            intStartPos = txtTarget.SelectionStart
            txtTarget.Text = txtTarget.Text.Replace(strNotUseText, "")
            ' Example: text "ab;c" with the caret at 4 and ";" disallowed becomes "abc" (length
            ' 3). The caret goes to 4 - (4 - 3) = 3, just after "c".
            txtTarget.SelectionStart = intStartPos - (intTargetStrLen - txtTarget.Text.Length)

            Dim strTitle As String = ""
            ' When the form is a udoBaseTabForm hosted in a parent form, the message uses the
            ' parent form's title instead of the tab form's own.
            If TypeOf frmTarget Is udoBaseTabForm AndAlso CType(frmTarget, udoBaseTabForm).ParentForm IsNot Nothing Then
                strTitle = CType(frmTarget, udoBaseTabForm).ParentForm.Text
            Else
                strTitle = frmTarget.Text
            End If
            DF.fnMessageBox(MessageType.MsgWhithheld, "해당 문자[" & strNotUseText & "]는 입력할수 없습니다.", strTitle)
        End If
    End Sub
#End Region
#Region "▷ Post Value Encrypt/Decrypt"
    '▩▩▩ Parameter Encrypt ▩▩▩
    Public Sub proc_Set_Parameter_Enc(ByVal key As String, ByVal value As String, ByRef Cookie As System.Collections.Specialized.NameValueCollection, ByVal Isencrypt As Boolean)
        ' In Visual Basic, a String compared with = to Nothing is also true for "". Both a null
        ' and an empty value therefore store "" without being encrypted.
        If value Is Nothing OrElse value = Nothing Then
            Cookie(key) = ""
        Else
            If Isencrypt = True Then
                Cookie(key) = fnEncrypt(value)
            Else
                Cookie(key) = value
            End If
        End If
    End Sub
    '▩▩▩ Parameter Decrypt ▩▩▩
    Public Function fnGet_Parameter_Dec(ByVal key As String, ByVal ck As System.Collections.Specialized.NameValueCollection, ByVal Isdecrypt As Boolean) As String
        ' A missing key and an empty stored value both return Nothing, never "", so callers need
        ' only a Nothing check.
        If ck(key) Is Nothing OrElse ck(key) = Nothing Then
            Return Nothing
        Else
            If Isdecrypt = True Then
                Return fnDecrypt(ck(key))
            Else
                Return ck(key)
            End If
        End If
    End Function
#End Region
#Region "▷ AuthCode Encrypt/Decrypt"
    '▩▩▩ 인증코드 인코딩 ▩▩▩
    'EeP + Company Key + Program Code
    '▩▩▩ 인증코드 디코딩 ▩▩▩
    'Return 0 : Error "인증확인에 실패하여 프로그램을 종료합니다."
    'Return 1 : CompanyKey
    'Return 2 : ProgramCode

    'EeP + Company Key + Program Code
    Public Function fnAuthCode_Encrypt(ByVal strComKey As String, ByVal strPrgCode As String, ByVal strTitle As String) As String
        Try
            ' The plain text is DF.EeP_Encrypt, the company key, the program code and
            ' fnGetSessionMonthString(1), joined in that order. It goes through fnEncrypt_Rij and
            ' then fnGetRandomString with True. On failure the error is reported and "" is
            ' returned.
            Return fnGetRandomString(True, fnEncrypt_Rij(DF.EeP_Encrypt & strComKey & strPrgCode & fnGetSessionMonthString(1)))
        Catch ex As Exception
            fnErrorReportQuariZa(strTitle, ex)
            Return ""
        End Try
    End Function
    Public Function fnAuthCode_Decrypt(ByVal strAuthCode As String, ByVal strTitle As String, Optional ByVal strCompanyKey As String = "") As String()
        Dim strResult() As String = {"0", "", ""}

        Try
            If Not strAuthCode Is Nothing Then
                ' Reverses the encoding in the opposite order. Spaces are first turned into '+',
                ' then fnGetRandomString is applied with False, then fnDecrypt_Rij.
                strAuthCode = Replace(strAuthCode, " ", "+")
                ' Mid from position 4 drops the first three characters. Of the rest, all but the
                ' last six become the company key and the last six become the program code.
                ' Example: "ABCKEY12PRG001" gives "KEY12" and "PRG001".
                strResult(0) = Mid(fnDecrypt_Rij(fnGetRandomString(False, strAuthCode)), 4)
                strResult(1) = Left(strResult(0), strResult(0).Length - 6)
                strResult(2) = Right(strResult(0), 6)
                ' Slot 0 becomes "1" only after both parts have been extracted. A Nothing input
                ' returns {"0", "", ""} unchanged.
                strResult(0) = "1"
                Return strResult
            Else
                Return strResult
            End If
        Catch ex As Exception
            '**** 인증실패
            fnErrorReportQuariZa(strTitle, ex)
            Return strResult
        End Try
    End Function
#End Region

#Region "▷ ETC Common Function"
    '▩▩▩ Regex 영문 숫자만 ▩▩▩
    Public Function fnRegexStringCheck(ByVal strAuth As String) As String
        ' The pattern is anchored at both ends and uses *, so an empty string also passes.
        Dim rx As Regex = New Regex("^[a-zA-Z0-9]*$")
        Dim m As Match
        m = rx.Match(strAuth)
        If m.Success Then
            Return "입력가능"
        Else
            Return "문자입력실패"
        End If
    End Function
    '▩▩▩ PIP CheckedChanged Event ▩▩▩
    Public Sub fnPIPCheckedChange(ByVal frmCurrent As Windows.Forms.Form, ByVal chkPIP As System.Windows.Forms.CheckBox, ByVal strFormTitle As String, ByVal blnMsgMode As Boolean)
        If chkPIP.Checked = False Then
            frmCurrent.AllowTransparency = False
            ' Every branch rebuilds the caption from strFormTitle, so the " [PIP모드]" suffix never
            ' piles up across toggles.
            frmCurrent.Text = strFormTitle & " "
        Else
            ' When blnMsgMode is False, PIP mode is applied without asking.
            If blnMsgMode Then
                If fnMessageBox(MessageType.MsgEtcQuestion, "현재 화면을 PIP화면으로 고정하시겠습니까?" & vbCrLf & "PIP화면 창을 활성화시 반투명 처리가 되며 투명처리를" & vbCrLf & "해제하고 싶으실 경우 <PIP모드 해제> 버튼을 클릭해 주세요.") Then
                    frmCurrent.AllowTransparency = True
                    frmCurrent.Opacity = 0.7
                    frmCurrent.Text = strFormTitle & " [PIP모드]"
                Else
                    ' Declining the prompt unchecks the box and leaves the form opaque with its
                    ' plain caption.
                    chkPIP.Checked = False
                    frmCurrent.AllowTransparency = False
                    frmCurrent.Text = strFormTitle & " "
                End If
            Else
                frmCurrent.AllowTransparency = True
                frmCurrent.Opacity = 0.7
                frmCurrent.Text = strFormTitle & " [PIP모드]"
            End If
        End If
    End Sub
    '▩▩▩ Beep Control ▩▩▩
    Public Sub fnBeep()
        System.Media.SystemSounds.Beep.Play()
    End Sub
    '▩▩▩ 절대경로 상대경로 변환 ▩▩▩
    Public Function fnAbsoluteAbsolutePath(ByVal strPath As String) As String
        Dim strSystemPath As String = System.AppDomain.CurrentDomain.BaseDirectory

        ' A trailing backslash is added so the Replace below also strips the separator. Example:
        ' base C:\App\ and path C:\App\img\a.png give img\a.png.
        If strSystemPath.EndsWith("\") = False Then
            strSystemPath = strSystemPath & "\"
        End If

        ' A colon after the first character marks an absolute path. Any other path is treated as
        ' relative and loses every "..\", so ..\img\a.png becomes img\a.png. String.Replace
        ' compares ordinally, so a base directory written in different letter case stays in the
        ' path.
        If strPath.IndexOf(":") > 0 Then
            Return strPath.Replace(strSystemPath, "")
        Else
            Return strPath.Replace("..\", "")
        End If
    End Function
    '▩▩▩ XML Value ▩▩▩
    Public Function fnXMLValue(ByVal strXMLResult As String, ByVal strXMLTag As String) As String
        Dim intStartTagPoint As Integer = 0
        Dim intEndTagPoint As Integer = 0
        Dim intStartPoint As Integer = 0
        Dim intEndPoint As Integer = 0
        Dim strFindValue As String = ""

        If strXMLResult.Length > 0 Then
            ' Takes the text between the first opening tag and the first closing tag. A tag with
            ' attributes doesn't match, and a missing tag or a closing tag before the opening one
            ' yields "". Example: "<a><b>5</b></a>" with tag b has the opening tag at 3 and the
            ' closing tag at 7, so the start is 6, the length is 1 and the result is "5".
            intStartTagPoint = strXMLResult.IndexOf("<" & strXMLTag & ">")
            If intStartTagPoint > -1 Then
                intEndTagPoint = strXMLResult.IndexOf("</" & strXMLTag & ">")
                If intEndTagPoint > intStartTagPoint Then
                    intStartPoint = intStartTagPoint + ("<" & strXMLTag & ">").Length
                    intEndPoint = intEndTagPoint - intStartPoint
                    strFindValue = strXMLResult.Substring(intStartPoint, intEndPoint)
                End If
            End If
        End If

        Return strFindValue


    End Function
    '▩▩▩ 프로그램 설치 경로 ▩▩▩
    Public Function fnQuarizaPath() As String
        Return System.AppDomain.CurrentDomain.BaseDirectory
    End Function
#End Region

#End Region
#Region "▦ Connection/Execution/Parameter ▦"
#Region "▷ Connection"
    ''' <summary>
    ''' Returns an already opened connection that the caller must close. On any failure, including a
    ''' malformed connection string, the error is reported and Nothing is returned.
    ''' </summary>
    Public Function fnDBConnect(ByVal strConnString As String, ByVal strTitle As String) As System.Data.SqlClient.SqlConnection
        '▩▩▩ Get SQL Connection String ▩▩▩
        Dim sqlConn As System.Data.SqlClient.SqlConnection = Nothing

        Try
            sqlConn = New System.Data.SqlClient.SqlConnection(strConnString)
            sqlConn.Open()

            Return sqlConn
        Catch ex As Exception
            fnErrorReportQuariZa(strTitle, ex)

            Return Nothing
        End Try
    End Function
#End Region
#Region "▷ Common Execution Procedure"
    '▩▩▩ SQL Update/Insert/Delete Execution ▩▩▩
    Public Sub fnUPDATE_Execute(ByVal isAppendPK As Boolean, ByVal strTargetPK As String, ByVal strTitle As String, ByVal strConnectionString As String, ByVal strProcedureName As String, ByVal paramList() As SqlParameter)
        ' Passes 1 where the overload below passes intQueryTimeOut. It passes False in the eighth
        ' argument, where fnUPDATE_Execute_RetQuery passes True and returns the result.
        fnGetExecuteNonQuery(isAppendPK, strTargetPK, False, strTitle, strConnectionString, strProcedureName, paramList, False, 1, "", "")
    End Sub
    Public Sub fnUPDATE_Execute(ByVal isAppendPK As Boolean, ByVal strTargetPK As String, ByVal intQueryTimeOut As Integer, ByVal strTitle As String, ByVal strConnectionString As String, ByVal strProcedureName As String, ByVal paramList() As SqlParameter)
        fnGetExecuteNonQuery(isAppendPK, strTargetPK, False, strTitle, strConnectionString, strProcedureName, paramList, False, intQueryTimeOut, "", "")
    End Sub
    '▩▩▩  SQL Update&Select Execution ▩▩▩
    Public Function fnUPDATE_Execute_RetQuery(ByVal isAppendPK As Boolean, ByVal strTargetPK As String, ByVal strTitle As String, ByVal strConnectionString As String, ByVal strProcedureName As String, ByVal paramList() As SqlParameter) As DataTable
        ' Same arguments as the first fnUPDATE_Execute except True in the eighth position. It
        ' returns the DataTable that fnGetExecuteNonQuery produces.
        Return fnGetExecuteNonQuery(isAppendPK, strTargetPK, False, strTitle, strConnectionString, strProcedureName, paramList, True, 1, "", "")
    End Function

    '▩▩▩ SQL Transaction Update Procedure ▩▩▩
    Public Sub fnTransaction_Excute(ByVal strTargetPK As String, ByVal isAppendPK As Boolean, ByVal strTitle As String, ByVal tran As SqlTransaction, ByVal strProcedureName As String, ByVal paramList() As SqlParameter)
        ' Runs on the caller's transaction. It passes Nothing and two empty strings for the
        ' trailing arguments and discards the returned value.
        fnTransaction_ExecuteRetQuery(strTargetPK, isAppendPK, strTitle, tran, strProcedureName, paramList, Nothing, "", "")
    End Sub

    '▩▩▩ SQL OutPut Select Execution ▩▩▩
    Public Function fnGetExecProcSELECTOutPut(ByVal isAppendPK As Boolean, ByVal strTargetPK As String, ByVal strTitle As String, ByVal tran As SqlClient.SqlTransaction, ByVal strConnectionString As String, ByVal strProcedureName As String, ByVal paramList() As SqlClient.SqlParameter) As System.Data.IDataParameterCollection
        Dim ds As DataSet
        Dim param() As SqlParameter
        Dim sqlConn As SqlConnection = Nothing
        Dim sqlTran As SqlTransaction = Nothing
        Dim sqlComm As SqlCommand = Nothing

        Try
            ' The caller's array is copied so fnSetAppendPartition works on param, not on
            ' paramList, though both arrays hold the same SqlParameter objects. A Nothing
            ' paramList fails here and lands in the Catch.
            ReDim param(paramList.Length - 1)
            Array.Copy(paramList, 0, param, 0, paramList.Length)
            If isAppendPK = True Then
                fnSetAppendPartition(strTargetPK, param)
            End If

            ' Without a transaction, a connection is opened here and closed in Finally. With one,
            ' the transaction's connection is used and left open for the caller.
            If tran Is Nothing Then
                sqlConn = New SqlConnection(strConnectionString)
                sqlConn.Open()
                sqlComm = New SqlCommand(strProcedureName, sqlConn)
            Else
                sqlTran = tran
                sqlComm = New SqlCommand(strProcedureName, sqlTran.Connection, tran)
            End If

            sqlComm.CommandType = CommandType.StoredProcedure
            ' CommandTimeout is in seconds, so the procedure gets one second.
            sqlComm.CommandTimeout = 1
            ' DeriveParameters asks the server for the procedure's parameter list, so the values
            ' below are matched to it by position, not by name.
            SqlCommandBuilder.DeriveParameters(sqlComm)

            '******************** PARAMETER SET FROM CODE
            If Not param Is Nothing Then
                For intIndex As Integer = 0 To param.Length - 1
                    ' Output parameters take only their direction and size from the caller. Every
                    ' other parameter takes only its value.
                    If param(intIndex).Direction = ParameterDirection.Output Then
                        sqlComm.Parameters(intIndex).Direction = param(intIndex).Direction
                        sqlComm.Parameters(intIndex).Size = param(intIndex).Size
                    Else
                        sqlComm.Parameters(intIndex).Value = param(intIndex).Value
                    End If
                Next
            End If

            sqlComm.ExecuteNonQuery()
            ' The whole derived collection is returned so the caller can read output values from
            ' it. Nothing signals a failure.
            fnGetExecProcSELECTOutPut = sqlComm.Parameters

        Catch ex As Exception
            fnGetExecProcSELECTOutPut = Nothing
            fnErrorReportQuariZa(strTitle, ex)

        Finally
            If tran Is Nothing Then
                If sqlConn IsNot Nothing AndAlso sqlConn.State = ConnectionState.Open Then
                    sqlConn.Close()
                End If
            End If
        End Try
    End Function

#End Region
#Region "▷ Parameter Functions"
    '▩▩▩ 전역변수시 불러올 파라메타 ▩▩▩
    Public Function fnPrtData(ByVal intGubun As Integer, ByVal strData As String) As SqlParameter
        ' Maps a fixed code to a named parameter with a set type and length; for example, 2 gives
        ' @Cnt as Char(1). Any code outside 1 to 7 matches no case, and the function returns
        ' Nothing.
        Select Case intGubun
            Case 1
                fnPrtData = New SqlParameter("@CompanyKey", SqlDbType.Char, 36) : fnPrtData.Value = strData
            Case 2
                fnPrtData = New SqlParameter("@Cnt", SqlDbType.Char, 1) : fnPrtData.Value = strData
            Case 3
                fnPrtData = New SqlParameter("@Employee_Auth", SqlDbType.Char, 1) : fnPrtData.Value = strData
            Case 4
                fnPrtData = New SqlParameter("@UserType", SqlDbType.Char, 1) : fnPrtData.Value = strData
            Case 5
                fnPrtData = New SqlParameter("@EmployeeIDX", SqlDbType.Int) : fnPrtData.Value = strData
            Case 6
                fnPrtData = New SqlParameter("@EmployeeNM", SqlDbType.VarChar, 20) : fnPrtData.Value = strData
            Case 7
                fnPrtData = New SqlParameter("@BusinessNumber", SqlDbType.VarChar, 20) : fnPrtData.Value = strData
        End Select
    End Function

#End Region

#End Region
End Module
