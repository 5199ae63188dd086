' Builds the connection strings for two SQL Server databases, Food and Vitamin, by decrypting
' encoded module fields through DF, unless the program's config has a connection string of the
' same name. It also holds FTP settings for a Vitamin host and a WEB host, and the web address of
' uploaded note attachments. The WEB host, the WEB port and that address can be overridden in
' AppSettings.
Imports Quariza
Public Module VARS_DBCONNECT
    ''' <summary>
    ''' Each Food field has its own key for DF.fnReturnDecrypt, while all four Vitamin fields below
    ''' share one key for DF.fnGetDecryptAES.
    ''' </summary>
    Dim dbconnID As String = "b^ZX_W[UUZQRVPOMSKPHIJEFGKB"
    Dim dbconnPWD As String = "ooiklfmicjg`g]]d[Z\XWZYTZVQSTNSOKMMHOEFCBC"
    Dim dbconnNameFood As String = "_`][bZ\XXU\TSSRPVNLLLQPHINEHEB"
    Public dbconnServerFood As String = "MIFKECFwuwtrvqoumllkijhfdecga`^_][\Z[XW\UTYRQTTNTOKINHKKEJFB"
    Public Function ConnectionStringFood() As String
        ' A connection string "Food" in the program's .config replaces the built-in one as a whole.
        If System.Configuration.ConfigurationManager.ConnectionStrings("Food") IsNot Nothing Then Return System.Configuration.ConfigurationManager.ConnectionStrings("Food").ConnectionString
        ' Decryption runs again on every call with no caching, so every query wrapper in
        ' mdCommonFunction pays for it. Any value assigned to the public dbconnServerFood must be
        ' in the same encoded form.
        Return "User ID=" & DF.fnReturnDecrypt(dbconnID, "<FOOD_ID_KEY>") & "; " & _
          "Password=" & DF.fnReturnDecrypt(dbconnPWD, "<FOOD_PWD_KEY>") & "; " & _
          "Initial Catalog=" & DF.fnReturnDecrypt(dbconnNameFood, "<FOOD_DB_KEY>") & "; " & _
          "Data Source=" & DF.fnReturnDecrypt(dbconnServerFood, "<FOOD_SERVER_KEY>")
    End Function
   
    Dim dbconnVitaID As String = "FX7rQR/wfvk11q83ubnrXQ=="
    Dim dbconnVitaPWD As String = "n5dtTfRRynGNduH/EPP1rg=="
    Dim dbconnVita As String = "TQaqa6v9WyBL4+eAJOGESj1miDBiG7c0hptiKOtJOMI="
    Public dbconnServerVita As String = "NeBZIrke8D3LfJsk/3MapTW4cMHeu9qyi5A9ADjsed8="
    Public Function ConnectionStringVitamin() As String
        ' A connection string "Vitamin" in the program's .config replaces the built-in one as a whole.
        If System.Configuration.ConfigurationManager.ConnectionStrings("Vitamin") IsNot Nothing Then Return System.Configuration.ConfigurationManager.ConnectionStrings("Vitamin").ConnectionString
        Return "User ID=" & DF.fnGetDecryptAES(dbconnVitaID, "<VITAMIN_AES_KEY>") & "; " & _
          "Password=" & DF.fnGetDecryptAES(dbconnVitaPWD, "<VITAMIN_AES_KEY>") & "; " & _
          "Initial Catalog=" & DF.fnGetDecryptAES(dbconnVita, "<VITAMIN_AES_KEY>") & "; " & _
          "Data Source=" & DF.fnGetDecryptAES(dbconnServerVita, "<VITAMIN_AES_KEY>")
    End Function
    Public ftpHostNameVitamin As String = "203.0.113.80"
    Public ftpUserNameVitamin As String = "vitamin_ftpuser"
    Public ftpPasswordVitamin As String = "<FTP_VITAMIN_PASSWORD>"
    Public ftpPortVitamin As Integer = 21
    ''' <summary>
    ''' If(a, b) keeps the AppSettings value when the key exists and uses the default otherwise. The
    ''' Vitamin FTP values above have no such override.
    ''' </summary>
    Public ftpHostNameWEB As String = If(System.Configuration.ConfigurationManager.AppSettings("ftpHostNameWEB"), "files.example")
    Public ftpUserNameWEB As String = "webuser"
    Public ftpPasswordWEB As String = "<FTP_WEB_PASSWORD>"
    ''' <summary>
    ''' CInt throws on a non-numeric setting, and because this is a module field initializer, the
    ''' failure hits the first use of any member of this module.
    ''' </summary>
    Public ftpPortWEB As Integer = CInt(If(System.Configuration.ConfigurationManager.AppSettings("ftpPortWEB"), "21"))
    ''' <summary>
    ''' Web address of the note attachments that go up by FTP to /service/weldero/msg/ on the WEB host.
    ''' </summary>
    Public webFileUrlNoteMsg As String = If(System.Configuration.ConfigurationManager.AppSettings("webFileUrlNoteMsg"), "http://files.example/service/weldero/msg/")
End Module
