''' <summary>
''' Session globals only this program uses. The ones LandeTra reads too (company key, user and
''' member, program code and title, admin and debug flags, auth code) live in LandeTra.mdGlobalVars;
''' the properties at the end hand through the ones files here name as "mdGlobalVars.X", so both
''' spellings read the one shared value.
''' </summary>
Public Module mdGlobalVars
    '프로그램 상수 (ApplicationEvents 의 Startup 에서 설정)
    Public VAR_PROGRAM_CODE_MAIN As String = ""
    Public VAR_PROGRAM_CENTER_TEL As String = ""
    Public VAR_COMPANY_PROGRAMDIV As String = ""
    ''' <summary>Seconds between two memo/ping runs of Timer1.</summary>
    Public VAR_MEMO_TERM As Integer = 0

    '로그인 정보
    Public VAR_COMPANY_TITLE As String = ""
    Public VAR_COMPANY_TITLE_Member As String = ""
    Public VAR_MULTI_ID As String = ""
    Public VAR_USER_MOBILE As String = ""
    Public VAR_USER_AUTH_Etc As Boolean = False
    Public VAR_USER_AUTH_MemberIn As Boolean = False
    Public VAR_USER_AUTH_ShowOrg As Boolean = False
    Public VAR_USER_MAINUSERTF As Boolean = False
    Public VAR_IS_GUEST As Boolean = False

    '프로그램 상태
    Public VAR_PROGRAM_RUN As Boolean = False
    Public VAR_LOGOUT_TF As Boolean = False
    Public VAR_CID_OPEN As Boolean = False
    Public VAR_MEMO_NOW As Date = Now

    '발주 마감 기준 (업체 설정에서 읽음)
    Public blnOrderAutoObtain As Boolean = False
    Public blnOrderAfterTF As Boolean = False
    Public blnJobSatTF As Boolean = False
    Public blnJobSunTF As Boolean = False
    Public blnOrderSatTF As Boolean = False
    Public blnOrderSunTF As Boolean = False
    Public blnCheckSatTF As Boolean = False
    Public blnCheckSunTF As Boolean = False
    ''' <summary>"HH:mm"</summary>
    Public dtOrderCloseTime As String = ""
    Public dtHoliday As DataTable
    Public DT_SYNONYM As DataTable

    Public Property VAR_COMPANY_KEY As String
        Get
            Return LandeTra.mdGlobalVars.VAR_COMPANY_KEY
        End Get
        Set(value As String)
            LandeTra.mdGlobalVars.VAR_COMPANY_KEY = value
        End Set
    End Property

    Public Property VAR_USER_Idx As Integer
        Get
            Return LandeTra.mdGlobalVars.VAR_USER_Idx
        End Get
        Set(value As Integer)
            LandeTra.mdGlobalVars.VAR_USER_Idx = value
        End Set
    End Property

    Public Property VAR_MEMBER_Idx As Integer
        Get
            Return LandeTra.mdGlobalVars.VAR_MEMBER_Idx
        End Get
        Set(value As Integer)
            LandeTra.mdGlobalVars.VAR_MEMBER_Idx = value
        End Set
    End Property

    Public Property VAR_PROGRAM_CODE As String
        Get
            Return LandeTra.mdGlobalVars.VAR_PROGRAM_CODE
        End Get
        Set(value As String)
            LandeTra.mdGlobalVars.VAR_PROGRAM_CODE = value
        End Set
    End Property

    Public Property VAR_PROGRAM_TITLE As String
        Get
            Return LandeTra.mdGlobalVars.VAR_PROGRAM_TITLE
        End Get
        Set(value As String)
            LandeTra.mdGlobalVars.VAR_PROGRAM_TITLE = value
        End Set
    End Property
End Module
