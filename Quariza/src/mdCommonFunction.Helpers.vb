Imports System.Configuration
Imports System.Data.SqlClient

''' <summary>
''' Helpers that mdCommonFunction.SystemAndExecution.vb calls (its SQL-injection filter, cookie and auth-code
''' encryption, procedure execution). The encryption runs on DF.fnGetEncryptAES / fnGetDecryptAES
''' with the key the program's .config gives under appSettings "AuthCodeKey"; without that key
''' every encrypt or decrypt fails, so no auth code passes.
''' </summary>
Partial Public Module mdCommonFunction

    ' Text a SQL statement could be broken open with; none of it may be typed into a field.
    Private ReadOnly aryNotUseText As String() = {"'", "--", ";", "/*", "*/", "xp_"}

    ''' <summary>
    ''' Returns the first text of aryNotUseText found in strText (case ignored), or "".
    ''' </summary>
    Public Function fnNotUseText(ByVal strTitle As String, ByVal strText As String) As String
        If strText Is Nothing Then Return ""
        For Each strNotUse As String In aryNotUseText
            Dim intPos As Integer = strText.IndexOf(strNotUse, StringComparison.OrdinalIgnoreCase)
            If intPos > -1 Then Return strText.Substring(intPos, strNotUse.Length)
        Next
        Return ""
    End Function

    Private Function fnGetAuthCodeKey() As String
        Dim strKey As String = ConfigurationManager.AppSettings("AuthCodeKey")
        If String.IsNullOrEmpty(strKey) Then Throw New ConfigurationErrorsException("appSettings AuthCodeKey is not set.")
        Return strKey
    End Function

    Public Function fnEncrypt(ByVal strValue As String) As String
        Return DF.fnGetEncryptAES(strValue, fnGetAuthCodeKey())
    End Function

    Public Function fnDecrypt(ByVal strValue As String) As String
        Return DF.fnGetDecryptAES(strValue, fnGetAuthCodeKey())
    End Function

    ''' <summary>
    ''' The month a code is issued in, yyyyMM, intMonth - 1 months from now (1 = this month).
    ''' </summary>
    Public Function fnGetSessionMonthString(ByVal intMonth As Integer) As String
        Return Now.AddMonths(intMonth - 1).ToString("yyyyMM")
    End Function

    ''' <summary>
    ''' Encrypts an auth text that ends with its issue month (fnGetSessionMonthString).
    ''' </summary>
    Public Function fnEncrypt_Rij(ByVal strValue As String) As String
        Return DF.fnGetEncryptAES(strValue, fnGetAuthCodeKey())
    End Function

    ''' <summary>
    ''' Decrypts an auth text and takes its issue month off; a code issued in another month than
    ''' this one is refused (throws).
    ''' </summary>
    Public Function fnDecrypt_Rij(ByVal strValue As String) As String
        Dim strPlain As String = DF.fnGetDecryptAES(strValue, fnGetAuthCodeKey())
        Dim strMonth As String = fnGetSessionMonthString(1)
        If Not strPlain.EndsWith(strMonth) Then Throw New ArgumentException("인증코드의 기간이 지났습니다.")
        Return strPlain.Substring(0, strPlain.Length - strMonth.Length)
    End Function

    ''' <summary>
    ''' True: wraps strValue in three random letters on each side. False: takes them off again.
    ''' </summary>
    Public Function fnGetRandomString(ByVal blnAddTF As Boolean, ByVal strValue As String) As String
        If blnAddTF Then
            Return fnGetRandomLetters(3) & strValue & fnGetRandomLetters(3)
        Else
            Return strValue.Substring(3, strValue.Length - 6)
        End If
    End Function

    Private ReadOnly rndLetters As New Random()

    Private Function fnGetRandomLetters(ByVal intLength As Integer) As String
        Const strLetters As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789"
        Dim strResult As String = ""
        For intIndex As Integer = 1 To intLength
            strResult &= strLetters.Chars(rndLetters.Next(strLetters.Length))
        Next
        Return strResult
    End Function

    ''' <summary>
    ''' Adds the target key as the last parameter when the procedure is called for one partition
    ''' (isAppendPK).
    ''' </summary>
    Public Sub fnSetAppendPartition(ByVal strTargetPK As String, ByRef param() As SqlParameter)
        ReDim Preserve param(param.Length)
        param(param.Length - 1) = New SqlParameter("@TargetPK", strTargetPK)
    End Sub

    ''' <summary>
    ''' Runs strProcedureName with paramList. blnReturnTF: its rows come back as a DataTable,
    ''' otherwise Nothing. On an error Nothing is returned, and the error is reported when
    ''' isErrorMsg is set (under strTitle, or strMeText when given).
    ''' </summary>
    Public Function fnGetExecuteNonQuery(ByVal isAppendPK As Boolean, ByVal strTargetPK As String, ByVal isErrorMsg As Boolean,
                                         ByVal strTitle As String, ByVal strConnectionString As String, ByVal strProcedureName As String,
                                         ByVal paramList() As SqlParameter, ByVal blnReturnTF As Boolean, ByVal intQueryTimeOut As Integer,
                                         ByVal strProgramCode As String, ByVal strMeText As String) As DataTable
        Dim param() As SqlParameter = If(paramList, New SqlParameter() {})
        Try
            param = CType(param.Clone(), SqlParameter())
            If isAppendPK Then fnSetAppendPartition(strTargetPK, param)
            Using sqlConn As New SqlConnection(strConnectionString)
                sqlConn.Open()
                Using sqlComm As New SqlCommand(strProcedureName, sqlConn)
                    sqlComm.CommandType = CommandType.StoredProcedure
                    sqlComm.CommandTimeout = intQueryTimeOut
                    sqlComm.Parameters.AddRange(param)
                    Try
                        If blnReturnTF Then
                            Dim dtResult As New DataTable
                            Using sqlAdapter As New SqlDataAdapter(sqlComm)
                                sqlAdapter.Fill(dtResult)
                            End Using
                            Return dtResult
                        End If
                        sqlComm.ExecuteNonQuery()
                        Return Nothing
                    Finally
                        sqlComm.Parameters.Clear()
                    End Try
                End Using
            End Using
        Catch ex As Exception
            If isErrorMsg Then fnErrorReportQuariZa(If(String.IsNullOrEmpty(strMeText), strTitle, strMeText), ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs strProcedureName inside the caller's transaction, which the caller commits or rolls
    ''' back; its rows come back in dtResult. An error is reported and thrown on, so the caller
    ''' can roll back.
    ''' </summary>
    Public Sub fnTransaction_ExecuteRetQuery(ByVal strTargetPK As String, ByVal isAppendPK As Boolean, ByVal strTitle As String,
                                             ByVal tran As SqlTransaction, ByVal strProcedureName As String, ByVal paramList() As SqlParameter,
                                             ByRef dtResult As DataTable, ByVal strProgramCode As String, ByVal strMeText As String)
        Dim param() As SqlParameter = If(paramList, New SqlParameter() {})
        Try
            param = CType(param.Clone(), SqlParameter())
            If isAppendPK Then fnSetAppendPartition(strTargetPK, param)
            Using sqlComm As New SqlCommand(strProcedureName, tran.Connection, tran)
                sqlComm.CommandType = CommandType.StoredProcedure
                sqlComm.Parameters.AddRange(param)
                Try
                    dtResult = New DataTable
                    Using sqlAdapter As New SqlDataAdapter(sqlComm)
                        sqlAdapter.Fill(dtResult)
                    End Using
                Finally
                    sqlComm.Parameters.Clear()
                End Try
            End Using
        Catch ex As Exception
            fnErrorReportQuariZa(If(String.IsNullOrEmpty(strMeText), strTitle, strMeText), ex)
            Throw
        End Try
    End Sub

End Module
