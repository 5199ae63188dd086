' Wraps DF's stored procedure helpers so that callers pass only a caller label, a procedure name
' and parameters. Each wrapper adds a debug flag and a connection string: ConnectionStringVitamin
' for names ending in Vitamin or Vtamin, and ConnectionStringFood for the rest. The label, usually
' a form's Text, is passed to DF unchanged. A user ID check, an always-false login check and a
' message box that adds the program title sit alongside.
Imports Quariza
Imports System.Data.SqlClient
Module mdCommonFunction
    Function fnGetExecProcSELECT(ByVal strMeText As String, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As DataTable
        ' Sets the debug flag to False rather than VAR_IS_DEBUG, unlike the scalar and data row
        ' wrappers.
        Return fnGetExecProcSELECT(False, True, strMeText, strProc, pa)
    End Function
    Function fnGetExecProcSELECT(ByVal blnDedugTF As Boolean, ByVal blnAdminTF As Boolean, ByVal strMeText As String, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As DataTable
        Return DF.fnGetExecProcSELECT(blnDedugTF, VARS_DBCONNECT.ConnectionStringFood, strMeText, strProc, pa)
    End Function
    Function fnGetExecProcSELECTVitamin(ByVal strMeText As String, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As DataTable
        ' Vitamin SELECTs always run with the debug flag off.
        Return DF.fnGetExecProcSELECT(False, VARS_DBCONNECT.ConnectionStringVitamin, strMeText, strProc, pa)
    End Function
    Function fnGetExecProcScalar(ByVal strMeText As String, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As Object
        Return DF.fnGetExecProcScalar(VAR_IS_DEBUG, VARS_DBCONNECT.ConnectionStringFood, strMeText, strProc, pa)
    End Function
    Function fnGetExecProcScalarVitamin(ByVal strMeText As String, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As Object
        Return DF.fnGetExecProcScalar(VAR_IS_DEBUG, VARS_DBCONNECT.ConnectionStringVitamin, strMeText, strProc, pa)
    End Function
    ''' <summary>
    ''' This overload is chosen when the second argument is an ArrayList, and that list reaches DF
    ''' ahead of the SqlParameter array.
    ''' </summary>
    Function fnGetExecProcScalar(ByVal strMeText As String, ByVal aryDatarRow As ArrayList, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As Object
        Return fnGetExecProcScalar(VAR_IS_DEBUG, VAR_IS_ADMIN, strMeText, aryDatarRow, strProc, pa)
    End Function
    Function fnGetExecProcScalar(ByVal blnDedugTF As Boolean, ByVal blnAdminTF As Boolean, ByVal strMeText As String, ByVal aryDatarRow As ArrayList, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As Object
        Return DF.fnGetExecProcScalar(blnDedugTF, VARS_DBCONNECT.ConnectionStringFood, strMeText, strProc, aryDatarRow, pa)
    End Function
    ''' <summary>
    ''' Given a single ArrayList argument, this overload wins over the ParamArray one below, and the
    ''' list is passed to DF in place of the parameter array.
    ''' </summary>
    Function fnGetExecProcDataRow(ByVal strMeText As String, ByVal strProc As String, ByVal pa As ArrayList) As DataRow
        Return DF.fnGetExecProcDataRow(VAR_IS_DEBUG, VARS_DBCONNECT.ConnectionStringFood, strMeText, strProc, pa)
    End Function
    Function fnGetExecProcDataRow(ByVal strMeText As String, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As DataRow
        Return DF.fnGetExecProcDataRow(VAR_IS_DEBUG, VARS_DBCONNECT.ConnectionStringFood, strMeText, strProc, pa)
    End Function
    Function fnGetExecProcDataRowVtamin(ByVal strMeText As String, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As DataRow
        Return DF.fnGetExecProcDataRow(VAR_IS_DEBUG, VARS_DBCONNECT.ConnectionStringVitamin, strMeText, strProc, pa)
    End Function
    ''' <summary>
    ''' Returns the procedure's scalar converted to Integer, with the procedure name prefixed by
    ''' VAR_MAIN_DB. A null result, or any exception once it is reported, leaves 0, so callers
    ''' cannot tell a failure from a zero result.
    ''' </summary>
    Public Function fnUserIdDuplicateCheck(ByVal strUserID As String, ByVal intUserIdx As Integer) As Integer
        Dim intResult As Integer = 0
        Try
            intResult = fnGetExecProcScalar("ucUserRegInfo", VAR_MAIN_DB & "..USP_User_SELECT_FOR_UserIDCheck", _
                                            New SqlParameter("@UserIdx", intUserIdx), _
                                            New SqlParameter("@UserId", strUserID))
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport("usUserInfo::fnUserIdDuplicateCheck", ex)
        Finally

        End Try
        Return intResult
    End Function
    Public Function fnDuplicateLoginCheck() As Boolean
        Return False
    End Function


    Public Function fnMessageBox(ByVal MsgType As DF.MessageType, ByVal strAddMessage As String) As Boolean
        Return DF.fnMessageBox(MsgType, strAddMessage, VAR_PROGRAM_TITLE)
    End Function
End Module
