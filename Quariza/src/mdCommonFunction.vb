Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb

''' <summary>
''' Wrappers that accept blnAdminTF and strProgramCode but never use them, forwarding the remaining
''' arguments to the matching DF methods.
''' </summary>
Module mdCommonFunction


    ''' <summary>
    ''' strMeText comes before ConnectionString here, the reverse of both fnGetExecProcScalar
    ''' overloads below, so positional callers must follow each signature exactly.
    ''' </summary>
    Public Function fnGetExecProcSELECT(ByVal blnDedugTF As Boolean _
                                , ByVal blnAdminTF As Boolean _
                                , ByVal strProgramCode As String _
                                , ByVal strMeText As String _
                                , ByVal ConnectionString As String _
                                , ByVal strProc As String _
                                , ByVal ParamArray pa() As SqlParameter) As DataTable
        Return DF.fnGetExecProcSELECT(blnDedugTF, ConnectionString, strMeText, strProc, pa)
    End Function

    ''' <summary>
    ''' The DF call receives ConnectionString, then strMeText, then the procedure name and the
    ''' parameter array, in that order.
    ''' </summary>
    Public Function fnGetExecProcScalar(ByVal blnDedugTF As Boolean _
                                , ByVal blnAdminTF As Boolean _
                                , ByVal strProgramCode As String _
                                , ByVal ConnectionString As String, ByVal strMeText As String _
                                , ByVal strProc As String _
                                , ByVal ParamArray pa() As SqlParameter) As Object
        Return DF.fnGetExecProcScalar(blnDedugTF, ConnectionString, strMeText, strProc, pa)
    End Function

    ''' <summary>
    ''' This overload takes the ArrayList before strProc, but DF receives it after strProc.
    ''' </summary>
    Public Function fnGetExecProcScalar(ByVal blnDedugTF As Boolean _
                            , ByVal blnAdminTF As Boolean _
                            , ByVal strProgramCode As String _
                            , ByVal ConnectionString As String _
                            , ByVal strMeText As String _
                            , ByVal aryDatarRow As ArrayList _
                            , ByVal strProc As String _
                            , ByVal ParamArray pa() As SqlParameter) As Object
        Return DF.fnGetExecProcScalar(blnDedugTF, ConnectionString, strMeText, strProc, aryDatarRow, pa)
    End Function


    ''' <summary>
    ''' The third DF.fnMessageBox argument is always the fixed "확인" label, so callers cannot choose
    ''' it.
    ''' </summary>
    Public Function fnMessageBox(ByVal MsgType As DF.MessageType, ByVal strAddMessage As String) As Boolean
        Return DF.fnMessageBox(MsgType, strAddMessage, "확인")
    End Function

End Module
