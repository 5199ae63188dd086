Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Data.SqlClient
Imports System.IO
Imports System.Web
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security

Partial Public Class DF
    ''' <summary>
    ''' Appended to a key that is shorter than the text in fnReturnEncrypt and fnReturnDecrypt.
    ''' Because it is only appended, the key's own characters stay first, so both methods read the
    ''' same leading characters.
    ''' </summary>
    Private Shared strKeyAdd As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789"
    ''' <summary>
    ''' Read once, when the class is first used. When the appSettings entry ProgramInfoAddress is
    ''' absent, the built-in address is used instead.
    ''' </summary>
    Private Shared strProgramInfo As String = If(System.Configuration.ConfigurationManager.AppSettings("ProgramInfoAddress"), "http://updates.example/Service/UpdateList/BrinetecProgramList.xml")

#Region " Application Message Controler "
    ''' <summary>
    ''' One shared form instance, created with the class and reused by every caller.
    ''' </summary>
    Public Shared MessageBox As New Quariza.frmMessageBox
#End Region

#Region " Error Report "
    ''' <summary>
    ''' Chooses one of three outlets. Admin mode or an empty connection string shows a message box,
    ''' blnFileTF appends a line to a daily file, and otherwise the report is inserted through a
    ''' stored procedure. Outside the message box, errors are swallowed, so reporting never throws
    ''' back to the caller.
    ''' </summary>
    Public Shared Sub fnErrorReport(ByVal blnAdmin As Boolean, ByVal strProgram As String, ByVal strVersion As String, ByVal ConnectionString As String, ByVal strSender As String, ByVal strExMessage As String, ByVal strExTrann As String, ByVal strEtcMemo As String, Optional blnFileTF As Boolean = False, Optional strCompanyKey As String = "", Optional intUserIdx As Integer = 0)
        ' Or evaluates both operands, so ConnectionString must not be Nothing even when blnAdmin
        ' is True.
        If blnAdmin Or ConnectionString.Length = 0 Then
            MsgBox(strProgram & " " & strVersion & ControlChars.NewLine & ControlChars.NewLine & "[Sender][" & strSender & "]" & ControlChars.NewLine & ControlChars.NewLine & "[Message][" & strExMessage & "]" & ControlChars.NewLine & ControlChars.NewLine & "[ExTrace][" & strExTrann & "]" & ControlChars.NewLine & ControlChars.NewLine & "[EtcMemo][" & strEtcMemo & "]", MsgBoxStyle.Exclamation)
        Else
            If blnFileTF Then
                Dim strFileName As String = ""
                ' The name is Error_ plus the date as yyyyMMdd, relative to the current directory,
                ' so all reports of one day share one file.
                strFileName = "Error_" & Now.ToString("yyyyMMdd") & ".txt"

                Try
                    ' True opens the file for appending and creates it when it does not exist.
                    Using sw As New IO.StreamWriter(strFileName, True)
                        sw.WriteLine("[" & Now.ToString & "]" & strSender & ControlChars.Tab & strExMessage & ControlChars.Tab & strExTrann & ControlChars.Tab & strEtcMemo)
                        sw.Close()
                    End Using

                Catch ex As Exception
                Finally

                End Try
            Else
                ' Connection drops, timeouts and GDI+ errors, in English and Korean wording, are
                ' environmental, so they return without leaving any record.
                If InStr(strExMessage, "일반 네트워크 오류가 발생했습니다") > 0 Or InStr(strExMessage, "General network error") > 0 Or InStr(strExMessage, "Timeout expired") > 0 Or
                    InStr(strExMessage, "작업 시간을 초과") > 0 Or InStr(strExMessage, "제한 시간이 만료되었습니다") > 0 Or InStr(strExMessage, "SQL Server에 연결을 설정") > 0 Or
                    InStr(strExMessage, "The operation has timed-out") > 0 Or InStr(strExMessage, "provider: TCP Provider, error: 0") > 0 Or InStr(strExMessage, "ORA-12170: TNS:") > 0 Or
                    InStr(strExMessage, "provider: TCP 공급자, error: 0") > 0 Or InStr(strExMessage, "A generic error occurred in GDI+") > 0 Or InStr(strExMessage, "GDI+에서 일반 오류가 발생했습니다") > 0 Then
                    Exit Sub
                End If


                ' A machine without a printer is likewise not reported.
                If InStr(strExMessage, "No printers") > 0 Then
                    Exit Sub
                End If


                If ConnectionString.Length = 0 Then Exit Sub

                Try
                    ' The inner Finally closes the connection whether or not the insert worked.
                    ' Any failure, including an unreachable server, is swallowed.
                    Dim cn As New SqlClient.SqlConnection(ConnectionString)
                    Dim cmd As SqlClient.SqlCommand = cn.CreateCommand()

                    Try
                        cmd.CommandType = CommandType.StoredProcedure
                        cmd.CommandText = "PJ_PublicServiceDB..USP_Program_ErrorReports_INSERT"
                        With cmd.Parameters
                            .Clear()
                            .Add("@ProgramTitle", SqlDbType.VarChar).Value = strProgram
                            ' This is the local address from fnGetIPAddress, not the public one.
                            .Add("@ComputerIP", SqlDbType.VarChar).Value = fnGetIPAddress()
                            .Add("@Sender", SqlDbType.VarChar).Value = strSender
                            .Add("@ErrorMessage", SqlDbType.VarChar).Value = strExMessage
                            .Add("@Trace", SqlDbType.VarChar).Value = strExTrann
                            .Add("@Version", SqlDbType.VarChar).Value = strVersion
                            ' Stays 0 when the caller passes no user.
                            .Add("@UserIdx", SqlDbType.Int).Value = intUserIdx
                            .Add("@EtcMemo", SqlDbType.VarChar).Value = strEtcMemo
                            .Add("@CompanyKey", SqlDbType.VarChar).Value = strCompanyKey
                        End With
                        cn.Open()
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        strEtcMemo = strEtcMemo
                    Finally
                        cn.Close()
                    End Try
                Catch ex As Exception
                Finally
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both short overloads pass isAdmin False and an empty connection string. That lands in the
    ''' message-box branch of fnErrorReport, so these overloads never write to a file or the
    ''' database.
    ''' </summary>
    Public Shared Sub fnErrorReportQuariZa(ByVal strSender As String, ByVal ex As Exception)
        fnErrorReportQuariZa(strSender, ex, "")
    End Sub

    Public Shared Sub fnErrorReportQuariZa(ByVal strSender As String, ByVal ex As Exception, ByVal strEtcMemo As String)
        fnErrorReportQuariZa(False, "", "", "", strSender, ex, strEtcMemo)
    End Sub
    ''' <summary>
    ''' Only the exception's Message and StackTrace are passed on; inner exceptions are not
    ''' included.
    ''' </summary>
    Public Shared Sub fnErrorReportQuariZa(ByVal isAdmin As Boolean, ByVal strProgram As String, ByVal strVersion As String, ByVal ConnectionString As String, ByVal strSender As String, ByVal ex As Exception, ByVal EtcMemo As String)
        fnErrorReport(isAdmin, strProgram, strVersion, ConnectionString, strSender, ex.Message, ex.StackTrace, EtcMemo)
    End Sub
#End Region

    ''' <summary>
    ''' Asks up to three outside web services for this machine's public address. It moves to the
    ''' next only when the previous one failed or returned nothing, and returns an empty string when
    ''' all three fail.
    ''' </summary>
    Public Shared Function fnGetIPAddressOutside() As String
        Dim strReturnData As String = ""

        Try
            Try
                strReturnData = New System.Net.WebClient().DownloadString("http://ip1.example/ip/")
            Catch ex As Exception
            End Try

            If strReturnData.Length = 0 Then
                Try
                    strReturnData = New System.Net.WebClient().DownloadString("http://ip2.example/Service/MyIP.asp")
                Catch ex As Exception
                End Try

                If strReturnData.Length = 0 Then
                    Try
                        ' This service wraps the address in a Korean sentence, so spaces and the
                        ' fixed words before and after it are removed, leaving only the address.
                        strReturnData = New System.Net.WebClient().DownloadString("http://x-y.net/ip/")
                        strReturnData = strReturnData.Replace(" ", "")
                        strReturnData = strReturnData.Replace("당신의아이피는", "")
                        strReturnData = strReturnData.Replace("입니다.", "")
                        strReturnData = strReturnData.Trim
                    Catch ex As Exception
                    End Try
                End If
            End If
        Catch ex As Exception
            fnErrorReportQuariZa("DF:fnGetIPAddressOutside", ex)
        End Try

        Return strReturnData
    End Function

    ''' <summary>
    ''' Returns the first address in this host's DNS entry that contains a dot, which prefers IPv4.
    ''' If none does, the last non-link-local address scanned is kept. With no usable address, or on
    ''' a DNS failure, the result is an empty string.
    ''' </summary>
    Public Shared Function fnGetIPAddress() As String
        Dim strHostName As String = ""
        Dim dnsEntry As IPHostEntry
        Dim dnsIPAddress As String = ""


        Try
            strHostName = System.Net.Dns.GetHostName()
            dnsEntry = System.Net.Dns.GetHostEntry(strHostName)

            If dnsEntry.AddressList.Length > 0 Then
                For i As Integer = 0 To dnsEntry.AddressList.Length - 1
                    ' IPv6 link-local addresses are skipped entirely.
                    If dnsEntry.AddressList(i).IsIPv6LinkLocal = False Then
                        dnsIPAddress = dnsEntry.AddressList(i).ToString()
                        If dnsIPAddress.Split(".").Length > 1 Then
                            Exit For
                        End If
                    End If
                Next
            End If
        Catch ex As Exception

        End Try


        Return dnsIPAddress

    End Function

    ''' <summary>
    ''' Prefers an Ethernet or Wi-Fi adapter that is up. Until one is found, strMacAddr keeps the
    ''' address of the last matching adapter seen, so a machine whose adapters are all down still
    ''' gets one. With no matching adapter the result is empty. The address is hex digits without
    ''' separators.
    ''' </summary>
    Public Shared Function fnGetMacAddress() As String
        Dim properties As IPGlobalProperties = IPGlobalProperties.GetIPGlobalProperties()
        Dim oNics As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()
        Dim oNic As NetworkInterface
        Dim strMacAddr As String = ""
        Try
            For Each oNic In oNics
                If oNic.GetPhysicalAddress.ToString = "" Then
                Else
                    If oNic.NetworkInterfaceType = NetworkInterfaceType.Ethernet Or oNic.NetworkInterfaceType = NetworkInterfaceType.Wireless80211 Then
                        strMacAddr = oNic.GetPhysicalAddress.ToString
                        If oNic.OperationalStatus = OperationalStatus.Up Then
                            strMacAddr = oNic.GetPhysicalAddress.ToString
                            Exit For
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' isAdmin True sends the error to a message box.
            fnErrorReportQuariZa(True, "", "", "", "DF:fnGetMacAddress", ex, "")
        End Try

        Return strMacAddr
    End Function

    ''' <summary>
    ''' Returns the round trip in milliseconds. It returns -1 on a timeout, on any other status, or
    ''' on an exception, such as an strIP that IPAddress.Parse rejects.
    ''' </summary>
    Public Shared Function fnPingTest(strIP As String) As Long
        Dim responseTime As Long = -1

        Try


            Dim address As IPAddress = IPAddress.Parse(strIP)
            Dim sender As Ping = New Ping()
            Dim options As PingOptions = New PingOptions()

            'Use the default Ttl value which Is 128,
            'but change the fragmentation behavior.
            options.DontFragment = True

            ' Create a buffer of 32 bytes of data to be transmitted.
            Dim data As String = "aaaaaaaaaaaaaaaaaaaaaaaaaaaaaaaa"
            Dim buffer As Byte() = System.Text.Encoding.ASCII.GetBytes(data)
            ' The timeout is in milliseconds, so a host slower than 120 ms counts as unreachable.
            Dim timeout As Integer = 120
            Dim reply As PingReply = sender.Send(address, timeout, buffer, options)
            ' Any status other than these two leaves responseTime at its initial -1.
            Select Case reply.Status
                Case IPStatus.Success
                    responseTime = reply.RoundtripTime
                Case IPStatus.TimedOut
                    responseTime = -1
            End Select

        Catch ex As Exception
            fnErrorReportQuariZa(True, "", "", "", "DF:fnPingTest", ex, "")
        Finally

        End Try

        Return responseTime

    End Function

#Region " DB Datetime "
    ''' <summary>
    ''' Returns the SQL Server's current time and falls back to the local clock when the query
    ''' fails. The connection must be closed on entry, because it is opened here and closed in
    ''' Finally.
    ''' </summary>
    Public Shared Function fnGetDbDateTime(strConn As SqlClient.SqlConnection, ByVal isSystemTimeSync As Boolean) As Date
        Dim cmd As SqlClient.SqlCommand = strConn.CreateCommand
        Dim returnDate As Date = Now()

        Try
            cmd.CommandType = CommandType.Text
            cmd.CommandText = "SELECT GETDATE()"
            strConn.Open()
            returnDate = CDate(cmd.ExecuteScalar())

            If isSystemTimeSync Then
                ' Drift is measured in whole minutes, and more than 2 in either direction triggers
                ' the prompt.
                If Math.Abs(DateDiff(DateInterval.Minute, returnDate, Now())) > 2 Then
                    If MsgBox("현재 시간 설정에 문제가 있어 프로그램을 실행할 수 없습니다." & vbNewLine & "이 컴퓨터의 현재 시간을 인터넷 시간으로 동기화 하시겠습니까?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        ' The server time is read again because the dialog may have stayed open
                        ' for some time.
                        returnDate = CDate(cmd.ExecuteScalar())
                        ' Assigning DateString and TimeString sets the system clock, which needs
                        ' the right to change system time. A failure lands in the Catch with
                        ' returnDate already set.
                        DateString = returnDate.Year.ToString & "-" & returnDate.Month.ToString & "-" & returnDate.Day.ToString
                        TimeString = returnDate.Hour.ToString & ":" & returnDate.Minute.ToString & ":" & returnDate.Second.ToString
                    End If
                End If
            End If


        Catch ex As Exception
            fnErrorReportQuariZa("fnReturnDbDateTime", ex)
        Finally
            strConn.Close()
        End Try

        Return returnDate
    End Function
#End Region

#Region " MD5 "
    ''' <summary>
    ''' Hashes the UTF-16 little-endian bytes of the text and returns 32 uppercase hex digits.
    ''' fnReturnWebMD5 hashes ASCII bytes and returns lowercase, so the two differ for the same
    ''' input: "a" is hashed as bytes 61 00 here and as byte 61 there.
    ''' </summary>
    Public Shared Function fnReturnMD5Old(ByVal _str As String) As String
        Dim sourceBytes() As Byte = fnConvertStringToByteArray(_str)
        Dim hash(15) As Byte
        Dim md5provider As System.Security.Cryptography.HashAlgorithm
        Dim strReturn As String = ""

        md5provider = System.Security.Cryptography.CryptoConfig.CreateFromName("MD5")
        hash = md5provider.ComputeHash(sourceBytes)
        strReturn = BitConverter.ToString(hash).Replace("-", "")

        Return strReturn
    End Function

    Private Shared Function fnConvertStringToByteArray(ByVal s As String) As Byte()
        Return (New System.Text.UnicodeEncoding).GetBytes(s)
    End Function

    ''' <summary>
    ''' The ASCII encoder replaces any character outside ASCII with "?" before hashing.
    ''' </summary>
    Public Shared Function fnReturnWebMD5(ByVal strKey As String) As String
        Dim md5 As MD5CryptoServiceProvider = New MD5CryptoServiceProvider()
        Dim hash As Byte() = md5.ComputeHash(Encoding.ASCII.GetBytes(strKey))

        Return BitConverter.ToString(hash).Replace("-", "").ToLower()
    End Function
#End Region

#Region " AES 암복호화 "
    ''' <summary>
    ''' The key text's UTF-8 bytes are cut or zero-filled to exactly 16 bytes, so "abc" gives 3 key
    ''' bytes followed by 13 zeros. The output is Base64.
    ''' </summary>
    Public Shared Function fnGetEncryptAES(textToEncrypt As String, key As String) As String
        ' AES 객체 생성
        Dim AESAlg = New RijndaelManaged()
        AESAlg.Mode = CipherMode.CBC
        AESAlg.Padding = PaddingMode.PKCS7
        AESAlg.KeySize = 128
        AESAlg.BlockSize = 128

        ' 키 설정. 16바이트에 맞게 패딩.
        Dim bKey() As Byte = Encoding.UTF8.GetBytes(key)
        Dim bFixedKey(15) As Byte
        Dim minLen = bKey.Length
        If minLen > bFixedKey.Length Then minLen = bFixedKey.Length
        Array.Copy(bKey, bFixedKey, minLen)
        AESAlg.Key = bFixedKey
        ' The same 16 bytes also serve as the IV, and fnGetDecryptAES builds them the same way, so
        ' it needs the same key text.
        AESAlg.IV = bFixedKey

        ' 문자열 암호화
        Dim cipher As ICryptoTransform = AESAlg.CreateEncryptor()
        Dim bText() As Byte = Encoding.UTF8.GetBytes(textToEncrypt)
        ' TransformFinalBlock adds PKCS7 padding, so 15 input bytes become 16 output bytes and 16
        ' input bytes become 32.
        Dim tBytes() As Byte = cipher.TransformFinalBlock(bText, 0, bText.Length)
        Dim encText = Convert.ToBase64String(tBytes)

        Return encText
    End Function
    ''' <summary>
    ''' Reverses fnGetEncryptAES with the same key derivation. A wrong key or damaged text normally
    ''' fails in TransformFinalBlock with a CryptographicException, which is not caught here.
    ''' </summary>
    Public Shared Function fnGetDecryptAES(textToDecrypt As String, key As String) As String
        ' AES 객체 생성
        Dim AESAlg = New RijndaelManaged()
        AESAlg.Mode = CipherMode.CBC
        AESAlg.Padding = PaddingMode.PKCS7
        AESAlg.KeySize = 128
        AESAlg.BlockSize = 128

        ' 복호화할 문자열(Base64 인코딩 택스트)의 길이를 맞춤.
        If textToDecrypt.Length Mod 4 <> 0 Then
            ' Restores stripped Base64 padding, so a 22-character text gets "==" to reach 24.
            textToDecrypt += StrDup(4 - textToDecrypt.Length Mod 4, "=")
        End If

        ' Base64에서 바이너리 데이터로 디코딩
        Dim bText() As Byte = Convert.FromBase64String(textToDecrypt)

        Dim bKey() As Byte = Encoding.UTF8.GetBytes(key)
        Dim bFixedKey(15) As Byte
        Dim minLen = bKey.Length
        If minLen > bFixedKey.Length Then minLen = bFixedKey.Length
        Array.Copy(bKey, bFixedKey, minLen)

        AESAlg.Key = bFixedKey
        AESAlg.IV = bFixedKey

        ' 문자열 복호화
        Dim cipher As ICryptoTransform = AESAlg.CreateDecryptor()
        Dim result() As Byte = cipher.TransformFinalBlock(bText, 0, bText.Length)
        Dim decText = Encoding.UTF8.GetString(result)

        Return decText
    End Function
#End Region

#Region " Encrypt "
    ''' <summary>
    ''' Each character's code plus the matching key character's code is written as a three-digit
    ''' decimal. The digits are then shifted into letters and the whole string is reversed, so the
    ''' output is three times as long as Value. If Key plus strKeyAdd is still shorter than Value,
    ''' Substring throws and an empty string is returned.
    ''' </summary>
    Public Shared Function fnReturnEncrypt(ByVal Value As String, ByVal Key As String) As String
        Dim EncCharacter As String = ""
        Dim intAsc As String = ""
        Dim chrKey() As Char
        Dim intKeyIndex As Integer = 0
        Dim intValue As Integer = 0
        Dim strResult As String = ""

        If Value.Length > Key.Length Then
            Key += strKeyAdd
        End If

        Try
            ' Only the first Value.Length key characters take part.
            Key = Key.Substring(0, Value.Length)
            chrKey = Key.ToCharArray
            For Each chrValue In Value.ToCharArray
                EncCharacter = chrValue
                ' "A" (65) with key character "a" (97) gives 162, written as "162". A sum under
                ' 100 gets a leading zero. fnReturnDecrypt relies on every group being exactly
                ' three digits.
                EncCharacter = Asc(EncCharacter) + Asc(chrKey(intKeyIndex))
                intAsc += EncCharacter.PadLeft(3, "0")
                intKeyIndex += 1
            Next

            intKeyIndex = 0
            For Each chrAsc In intAsc.ToCharArray
                EncCharacter = chrAsc
                ' Digit d becomes Chr(d + 65 + i), where i counts the output position and wraps
                ' from 52 back to 0. "162" at positions 0 to 2 becomes "B", "H", "E".
                EncCharacter = CInt(EncCharacter) + 65 + intKeyIndex
                strResult += Chr(EncCharacter)

                intKeyIndex += 1
                If intKeyIndex + 65 > 117 Then
                    intKeyIndex = 0
                End If
            Next

            ' Reversing "BHE" gives "EHB", the final output.
            Dim arr() As Char = strResult.ToCharArray()
            Array.Reverse(arr)
            strResult = ""
            For i As Integer = 0 To arr.Length - 1
                strResult += arr(i)
            Next
        Catch ex As Exception
            fnErrorReportQuariZa("fnReturnDecrypt", ex)
        End Try

        Return strResult
    End Function

    ''' <summary>
    ''' Reverses fnReturnEncrypt: it undoes the reversal, subtracts 65 plus the position offset to
    ''' recover the digits, then takes the digits in threes and subtracts the key character codes.
    ''' On an error, the error is reported and whatever was decoded so far is returned.
    ''' </summary>
    Public Shared Function fnReturnDecrypt(ByVal Value As String, ByVal Key As String) As String
        Dim DecCharacter As String = ""
        Dim intAsc As String = ""
        Dim chrKey() As Char
        Dim DecKey As String = ""
        Dim intKeyIndex As Integer = 0
        Dim intValue As Integer = 0
        Dim strResult As String = ""

        Try
            If Value.Length > Key.Length Then
                ' Here Value is three times the plain length, so the key may be extended where
                ' encryption did not extend it. Appending never changes the first characters, so
                ' the codes read match the ones fnReturnEncrypt used.
                Key += strKeyAdd
            End If
            Key = Key.Substring(0, Value.Length)
            chrKey = Key.ToCharArray

            Dim arr() As Char = Value.ToCharArray()
            Array.Reverse(arr)

            For Each chrValue In arr
                DecCharacter = chrValue
                ' "EHB" reversed is "BHE", and 66-65-0, 72-65-1 and 69-65-2 give the digits 1, 6
                ' and 2.
                intAsc &= Asc(DecCharacter) - 65 - intKeyIndex
                intKeyIndex += 1
                ' This is the same wrap as in fnReturnEncrypt, so the offsets line up when counted
                ' from the last cipher character.
                If intKeyIndex + 65 > 117 Then
                    intKeyIndex = 0
                End If
            Next

            intKeyIndex = 0
            For Each eKey In intAsc.ToCharArray
                DecCharacter = eKey
                intValue += 1
                DecKey += DecCharacter

                ' Every third digit closes a group: 162 minus Asc("a") 97 gives 65, which is "A".
                If intValue Mod 3 = 0 Then
                    strResult += Chr(CInt(DecKey) - Asc(chrKey(intKeyIndex)))
                    intKeyIndex += 1
                    DecKey = ""
                End If
            Next
        Catch ex As Exception
            fnErrorReportQuariZa("fnReturnDecrypt", ex)
        End Try

        Return strResult
    End Function
#End Region

#Region " Simple AES "
    ''' <summary>
    ''' Key and IV both come from Rfc2898DeriveBytes, with the password's ASCII bytes as salt, so
    ''' one password always gives the same key and IV. The result is Base64. Empty or Nothing
    ''' plaintext throws ArgumentNullException.
    ''' </summary>
    Public Shared Function fnPassEncrypt(plainText As String, strPass As String) As String
        If plainText Is Nothing OrElse plainText.Length <= 0 Then
            Throw New ArgumentNullException("plainText")
        End If
        ' Create an Rijndael object
        ' with a key and IV derived from the password.
        Dim rijAlg As RijndaelManaged = Nothing
        Dim msEncrypt As MemoryStream = Nothing

        Try
            Dim salt As Byte() = System.Text.Encoding.ASCII.GetBytes(strPass.ToString())
            ' Rfc2898DeriveBytes rejects a salt shorter than 8 bytes, so a password of fewer than
            ' 8 characters throws here.
            Dim passKey = New Rfc2898DeriveBytes(strPass, salt)
            ' The first 32 derived bytes become the key and the next 16 the IV, so fnPassDecrypt
            ' must draw them in this same order.
            rijAlg = New RijndaelManaged
            ' Create an encryptor to perform the stream transform.
            Dim encryptor As ICryptoTransform = rijAlg.CreateEncryptor(passKey.GetBytes(32), passKey.GetBytes(16))
            ' Create the streams used for encryption.
            msEncrypt = New MemoryStream()
            ' Leaving these Using blocks flushes the final padded block into msEncrypt, which is
            ' why the Base64 is taken only afterwards. MemoryStream.ToArray still works after the
            ' stream is closed.
            Using csEncrypt As New CryptoStream(msEncrypt, encryptor, System.Security.Cryptography.CryptoStreamMode.Write)
                Using swEncrypt As New StreamWriter(csEncrypt)
                    swEncrypt.Write(plainText)

                End Using
            End Using
        Catch ex As Exception
            ' The error is rethrown unchanged after Finally clears the algorithm object.
            Throw
        Finally

            If Not (rijAlg Is Nothing) Then
                rijAlg.Clear()
            End If
        End Try

        ' Return the encrypted bytes from the memory stream.
        Return Convert.ToBase64String(msEncrypt.ToArray())
    End Function

    ''' <summary>
    ''' Mirrors fnPassEncrypt, and the password must match exactly. A wrong password usually ends in
    ''' a CryptographicException from the padding check, which propagates.
    ''' </summary>
    Public Shared Function fnPassDecrypt(cipherText As String, strPass As String) As String
        If cipherText Is Nothing OrElse cipherText.Length <= 0 Then
            Throw New ArgumentNullException("plainText")
        End If


        Dim rijAlg As RijndaelManaged = Nothing
        Dim plaintext As String = Nothing

        ' Create an Rijndael object
        ' with a key and IV derived from the password.
        Try
            Dim salt As Byte() = System.Text.Encoding.ASCII.GetBytes(strPass.ToString())
            ' Uses the same derivation and the same GetBytes order, 32 then 16, as fnPassEncrypt.
            Dim passKey = New Rfc2898DeriveBytes(strPass, salt)
            rijAlg = New RijndaelManaged
            ' Create a decrytor to perform the stream transform.
            Dim Decryptor As ICryptoTransform = rijAlg.CreateDecryptor(passKey.GetBytes(32), passKey.GetBytes(16))
            ' Create the streams used for decryption.
            Using msDecrypt As New MemoryStream(Convert.FromBase64String(cipherText))

                Using csDecrypt As New CryptoStream(msDecrypt, Decryptor, CryptoStreamMode.Read)
                    Using srDecrypt As New StreamReader(csDecrypt)
                        ' ReadToEnd decodes as UTF-8, the encoding fnPassEncrypt's StreamWriter
                        ' writes by default.
                        plaintext = srDecrypt.ReadToEnd()

                    End Using
                End Using
            End Using


        Finally
            ' Clear the RijndaelManaged object.
            If Not (rijAlg Is Nothing) Then
                rijAlg.Clear()
            End If
        End Try

        Return plaintext
    End Function
#End Region

#Region " Program Update "
    ''' <summary>
    ''' Passes an empty string as the third argument of the four-argument overload.
    ''' </summary>
    Public Shared Function fnInitProgramUpdate(ByVal ProjectCode As String, ByVal ExecFileName As String, ByVal UpdateCheckTF As Boolean) As String
        Return fnInitProgramUpdate(ProjectCode, ExecFileName, "", UpdateCheckTF)
    End Function

#End Region

    ''' <summary>
    ''' Asks for notices newer than dtReadDate. If any come back, only the first row is used: its
    ''' RegDate plus 10 seconds becomes the result, and one notice dialog is shown. The caller keeps
    ''' the returned date, so the next call starts 10 seconds after that notice. Errors are
    ''' swallowed and the input date is returned.
    ''' </summary>
    Public Shared Function fnShowUpdateMemo(strConnectionString As String, strProgramCode As String, dtReadDate As Date) As Date
        Dim dt As DataTable
        Try
            dt = fnGetExecProcSELECT(False, strConnectionString, "", "CO_CALROFEN..CS_NOTICE_SELECT_NewAlarm", _
                                     New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@ProgramCode", strProgramCode), _
                                     New SqlClient.SqlParameter("@StartDate", dtReadDate)})
            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    ' dr("RegDate") is late bound, so the column must hold a date for AddSeconds
                    ' to work.
                    dtReadDate = dr("RegDate").AddSeconds(10)
                    Dim frmN As New Quariza.frmZalsanixNotice(strConnectionString, strProgramCode)
                    frmN.ShowDialog()
                    Exit For
                Next
            End If

        Catch ex As Exception

        End Try

        Return dtReadDate
    End Function
End Class
