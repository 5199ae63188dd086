Imports System.IO
Imports System.Net.Sockets
Imports Xunit

''' <summary>
''' The updater as the program side starts it (JaldaNor.exe with arguments, in the program's folder), against
''' a plain static HTTP server (python3 -m http.server, as stubs/update-server) holding a program list, the
''' program's XML and its files. The program to start again is a small script that writes down its arguments.
''' </summary>
Public Class AutoUpdaterTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for each test, so each test gets its own temporary tree with
    ''' install and web folders.
    ''' </summary>
    Private ReadOnly strRoot As String = Path.Combine(Path.GetTempPath(), "JaldaNorTests_" & Guid.NewGuid.ToString("N"))
    Private ReadOnly strInstall As String = Path.Combine(strRoot, "install")
    Private ReadOnly strWeb As String = Path.Combine(strRoot, "web")
    Private ReadOnly psServer As Process

    Public Sub New()
        Directory.CreateDirectory(strInstall)
        Directory.CreateDirectory(strWeb)
        ' Listening on port 0 lets the system pick a free port. The listener stops at once so the
        ' Python server can bind that port.
        Dim listener As New TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim intPort As Integer = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
        Dim strBase As String = "http://127.0.0.1:" & intPort & "/"
        ' MakeDate is one day old, in a form IsDate accepts. The local file times set below decide
        ' which file counts as newer.
        Dim strMakeDate As String = Now.AddDays(-1).ToString("yyyy-MM-dd HH:mm:ss")
        File.WriteAllText(Path.Combine(strWeb, "ProgramList.xml"), "<ProgramList><Project><ProgramCode>Kitchen</ProgramCode><ProjectTitle>Kitchen</ProjectTitle><XmlAddress>" & strBase & "Kitchen.xml</XmlAddress></Project></ProgramList>")
        ' Both rows are plain txt files with the same MakeDate, so only the local write times tell
        ' them apart. ObjectSize 6 rounds to 0 KB.
        File.WriteAllText(Path.Combine(strWeb, "Kitchen.xml"), "<UpdateInfo><ServerConfig><ServerStatus>true</ServerStatus></ServerConfig>" &
            "<UpdateList><EnableTF>true</EnableTF><ObjectName>Newer.txt</ObjectName><ObjectType>txt</ObjectType><ObjectSize>6</ObjectSize><Location></Location><Version></Version><MakeDate>" & strMakeDate & "</MakeDate></UpdateList>" &
            "<UpdateList><EnableTF>true</EnableTF><ObjectName>Current.txt</ObjectName><ObjectType>txt</ObjectType><ObjectSize>6</ObjectSize><Location></Location><Version></Version><MakeDate>" & strMakeDate & "</MakeDate></UpdateList></UpdateInfo>")
        File.WriteAllText(Path.Combine(strWeb, "Newer.txt"), "server")
        File.WriteAllText(Path.Combine(strWeb, "Current.txt"), "server")

        ' The installed program: JaldaNor.exe with its .config naming the server, the two files, and Kitchen.exe.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "JaldaNor.exe"), Path.Combine(strInstall, "JaldaNor.exe"))
        ' The copied updater reads ProgramListAddress from this config, which points it at the
        ' local server instead of the built-in address.
        File.WriteAllText(Path.Combine(strInstall, "JaldaNor.exe.config"), "<configuration><appSettings><add key=""ProgramListAddress"" value=""" & strBase & "ProgramList.xml"" /></appSettings></configuration>")
        File.WriteAllText(Path.Combine(strInstall, "Newer.txt"), "local")
        ' Newer.txt is backdated two days, before the one-day MakeDate, so it is downloaded.
        ' Current.txt keeps its fresh write time and is left alone.
        File.SetLastWriteTime(Path.Combine(strInstall, "Newer.txt"), Now.AddDays(-2))
        File.WriteAllText(Path.Combine(strInstall, "Current.txt"), "local")
        ' Kitchen.exe is a shell script that writes its arguments to restarted.txt, and chmod
        ' makes it runnable.
        File.WriteAllText(Path.Combine(strInstall, "Kitchen.exe"), "#!/bin/sh" & vbLf & "echo ""started $*"" > """ & Path.Combine(strInstall, "restarted.txt") & """" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(strInstall, "Kitchen.exe") & """").WaitForExit()

        ' The server serves the web folder on the chosen port, on loopback only, with its output
        ' redirected away from the test output.
        psServer = Process.Start(New ProcessStartInfo("python3", "-m http.server " & intPort & " --bind 127.0.0.1 --directory """ & strWeb & """") With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
        WaitForServer(intPort)
    End Sub

    ' Waits until a server answers on the port (at most 10 s).
    Private Shared Sub WaitForServer(intPort As Integer)
        ' A SocketException means nothing is listening yet. After 50 failed tries the loop gives
        ' up quietly, and the test then fails at the updater.
        For i As Integer = 1 To 50
            Try
                Using client As New TcpClient("127.0.0.1", intPort)
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(200)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' This kills the server and removes the whole temporary tree, including the install and web
    ''' folders.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        psServer.Kill()
        Directory.Delete(strRoot, True)
    End Sub

    ' Runs the updater and returns what the restarted program wrote down.
    Private Function RunUpdater(strArguments As String) As String
        ' The updater runs from the install folder, as the program would start it. UseShellExecute
        ' is off so the exe is started directly.
        Using ps As Process = Process.Start(New ProcessStartInfo(Path.Combine(strInstall, "JaldaNor.exe"), strArguments) With {.UseShellExecute = False})
            Assert.True(ps.WaitForExit(60000), "the updater did not finish")
        End Using
        Dim strRestarted As String = Path.Combine(strInstall, "restarted.txt")
        ' The restarted program runs on its own after the updater exits, so restarted.txt is
        ' polled for up to 10 s. An empty result makes the caller's assertion fail.
        For i As Integer = 1 To 50
            If File.Exists(strRestarted) AndAlso File.ReadAllText(strRestarted).Length > 0 Then Return File.ReadAllText(strRestarted).Trim
            Threading.Thread.Sleep(200)
        Next
        Return ""
    End Function

    <Fact>
    Public Sub DownloadsOnlyTheNewerFileAndStartsTheProgramAgain()
        ' The arguments are the program code, the program to start again and that program's
        ' arguments, and the restarted program must receive -login.
        Assert.Equal("started -login", RunUpdater("Kitchen Kitchen.exe -login"))
        Assert.Equal("server", File.ReadAllText(Path.Combine(strInstall, "Newer.txt")))
        Assert.Equal("local", File.ReadAllText(Path.Combine(strInstall, "Current.txt")))
        ' Update\ must end empty, because Newer.txt was moved into place and Current.txt was never
        ' downloaded.
        Assert.Empty(Directory.GetFiles(Path.Combine(strInstall, "Update")))
    End Sub

    <Fact>
    Public Sub DownloadsADllWhoseServerVersionIsNewerPartByPart()
        ' The installed xunit.core.dll of this build is file version 2.9.3; the server's 2.10.0 is newer.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "xunit.core.dll"), Path.Combine(strInstall, "xunit.core.dll"))
        ' The version is checked first so the test fails plainly if the build ships a different
        ' xunit.core.dll.
        Assert.Equal("2.9.3", FileVersionInfo.GetVersionInfo(Path.Combine(strInstall, "xunit.core.dll")).FileVersion)
        File.WriteAllText(Path.Combine(strWeb, "xunit.core.dll"), "server")
        ' The project XML now lists only the dll, with server version 2.10.0. MakeDate is empty
        ' because exe and dll rows are judged by version alone.
        File.WriteAllText(Path.Combine(strWeb, "Kitchen.xml"), "<UpdateInfo><ServerConfig><ServerStatus>true</ServerStatus></ServerConfig>" &
            "<UpdateList><EnableTF>true</EnableTF><ObjectName>xunit.core.dll</ObjectName><ObjectType>dll</ObjectType><ObjectSize>6</ObjectSize><Location></Location><Version>2.10.0</Version><MakeDate></MakeDate></UpdateList></UpdateInfo>")
        Assert.Equal("started -login", RunUpdater("Kitchen Kitchen.exe -login"))
        Assert.Equal("server", File.ReadAllText(Path.Combine(strInstall, "xunit.core.dll")))
    End Sub

    <Fact>
    Public Sub WithoutArgumentsRestoresTheInstalledProgramFromTheList()
        ' With no arguments the test expects a restore. Both files are replaced even though
        ' Current.txt is newer locally, and the program starts with no arguments.
        Assert.Equal("started", RunUpdater(""))
        Assert.Equal("server", File.ReadAllText(Path.Combine(strInstall, "Newer.txt")))
        Assert.Equal("server", File.ReadAllText(Path.Combine(strInstall, "Current.txt")))
    End Sub

    <Fact>
    Public Sub DownloadBrokenOffKeepsTheInstalledFile()
        ' The same folder served by a server whose connection breaks off inside Newer.txt.
        Dim listener As New TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim intPort As Integer = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
        ' The handler answers Newer.txt with a chunked body whose first chunk announces 0x400
        ' bytes but sends only three before closing. Every other path is served from the web
        ' folder as usual.
        Dim strScript As String = "import http.server as h, sys" & vbLf &
            "class H(h.SimpleHTTPRequestHandler):" & vbLf &
            "  protocol_version = 'HTTP/1.1'" & vbLf &
            "  def do_GET(s):" & vbLf &
            "    if not s.path.endswith('Newer.txt'): return super().do_GET()" & vbLf &
            "    s.send_response(200); s.send_header('Transfer-Encoding', 'chunked'); s.end_headers(); s.wfile.write(b'400\r\nser'); s.close_connection = True" & vbLf &
            "h.ThreadingHTTPServer(('127.0.0.1', int(sys.argv[1])), lambda *a: H(*a, directory=sys.argv[2])).serve_forever()"
        ' Only the program list is rewritten, so it now sends the project XML, and with it the
        ' downloads, to the broken server.
        File.WriteAllText(Path.Combine(strWeb, "ProgramList.xml"), "<ProgramList><Project><ProgramCode>Kitchen</ProgramCode><ProjectTitle>Kitchen</ProjectTitle><XmlAddress>http://127.0.0.1:" & intPort & "/Kitchen.xml</XmlAddress></Project></ProgramList>")
        Using psBroken As Process = Process.Start(New ProcessStartInfo("python3", "-c """ & strScript & """ " & intPort & " """ & strWeb & """") With {.UseShellExecute = False})
            WaitForServer(intPort)
            ' Finally kills the server even when the assertion fails.
            Try
                Assert.Equal("started -login", RunUpdater("Kitchen Kitchen.exe -login"))
            Finally
                psBroken.Kill()
            End Try
        End Using
        ' The cut-off download must not have replaced the installed Newer.txt.
        Assert.Equal("local", File.ReadAllText(Path.Combine(strInstall, "Newer.txt")))
    End Sub
End Class
