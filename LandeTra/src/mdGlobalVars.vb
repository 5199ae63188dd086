' Holds process-wide session state that the query wrappers and forms read, such as the company
' key, user index and member flag sent to procedures.
Imports Quariza

Public Module mdGlobalVars
    Public VAR_PROGRAM_CODE As String = ""
    Public VAR_PROGRAM_TITLE As String = ""
    Public VAR_MAIN_DB As String = "CRM_FoodDB"

    Public VAR_COMPANY_KEY As String = ""

    Public VAR_USER_Idx As Integer = 0
    Public VAR_USER_ID As String = ""
    Public VAR_USER_NAME As String = ""
    Public VAR_MEMBER_Idx As Integer = 0

    Public VAR_MemberTF As Boolean = False
  
    ''' <summary>
    ''' Debug flag that the scalar and data row wrappers pass to DF.
    ''' </summary>
    Public VAR_IS_DEBUG As Boolean = False
    
    Public VAR_PS_KEY As String = ""
    Public VAR_USER_AUTHCODE As String = ""

    Public VAR_IS_ADMIN As Boolean = False
    '재실행 메시지
    Public VAR_IS_blnNotifyTF As Boolean = True
    Public client As System.Net.Sockets.TcpClient
End Module
