Module Vars

    Public PROJECT_CODE As String = ""
    Public PROJECT_NAME As String = ""
    Public PROJECT_XML_ADDRESS As String = ""
    Public LAST_PROCESS As String = ""
    Public RESTORE_MODE As Boolean = False

    Public strETC_PARA As String = ""

    '프로그램 목록 XML 주소: .config의 appSettings "ProgramListAddress"가 있으면 그 주소를 쓴다.
    Public PROGRAM_LIST_ADDRESS As String = If(System.Configuration.ConfigurationManager.AppSettings("ProgramListAddress"), "http://updates.example/Service/UpdateList/ProgramList.xml")

End Module
