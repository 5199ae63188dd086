''' <summary>
''' Shared FTP connection settings; host and port come from application settings, with fixed
''' defaults used when a key is missing.
''' </summary>
Module mdConnection
    Public ftpHostNameVitamin As String = If(System.Configuration.ConfigurationManager.AppSettings("MmsFtpHost"), "203.0.113.10") 'E-Learning ftp주소 
    Public ftpUserNameVitamin As String = "FTP_USER_NAME" '계정명 
    Public ftpPasswordVitamin As String = "FTP_PASSWORD" '패스워드
    ''' <summary>
    ''' A non-numeric MmsFtpPort value makes CInt throw.
    ''' </summary>
    Public ftpPortVitamin As Integer = CInt(If(System.Configuration.ConfigurationManager.AppSettings("MmsFtpPort"), "21"))    'ftp포트
End Module
