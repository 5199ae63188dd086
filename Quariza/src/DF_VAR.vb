''' <summary>
''' Program-wide shared settings for code, title, version and the admin and debug flags, empty or
''' False until assigned.
''' </summary>
Public Class DF_VAR

    Public Shared VAR_PROGRAM_CODE As String = ""
    Public Shared VAR_PROGRAM_CODE_MAIN As String = ""
    Public Shared VAR_PROGRAM_TITLE As String = ""
    Public Shared VAR_PROGRAM_VERSION As String = ""

    Public Shared VAR_IS_ADMIN As Boolean = False
    Public Shared VAR_IS_DEBUG As Boolean = False

End Class
