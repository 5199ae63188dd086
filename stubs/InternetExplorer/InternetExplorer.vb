' Stand-in for the InternetExplorer.Application automation object (only the members Quariza's DF.fnViewWebPage
' calls: Navigate2, Visible). Showing the window hands the address to the machine's browser opener (xdg-open,
' when the machine has one) and records it, one line per page, in the file WEB_PAGES_LOG names (default
' <temp>/web-pages.log): time, address, and the form data of a POST. A POST page is opened as a local page
' that sends that form data to the address.
Imports System.Diagnostics
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace SHDocVw

    <ProgId("InternetExplorer.Application")>
    Public Class InternetExplorer

        Private strUrl As String = ""
        Private strPostData As String = ""
        Private blnVisible As Boolean = False

        ''' <summary>The file the pages shown are recorded in.</summary>
        Public Shared ReadOnly Property LogPath As String
            Get
                Dim strPath As String = Environment.GetEnvironmentVariable("WEB_PAGES_LOG")
                If String.IsNullOrEmpty(strPath) Then strPath = Path.Combine(Path.GetTempPath(), "web-pages.log")
                Return strPath
            End Get
        End Property

        ''' <summary>Loads the address (PostData: the form data as bytes, sent by POST); shown once Visible.</summary>
        Public Sub Navigate2(ByVal URL As Object, Optional ByVal Flags As Object = Nothing, Optional ByVal TargetFrameName As Object = Nothing,
                             Optional ByVal PostData As Object = Nothing, Optional ByVal Headers As Object = Nothing)
            strUrl = Convert.ToString(URL)
            strPostData = ""
            Dim bytPost As Byte() = TryCast(PostData, Byte())
            If bytPost IsNot Nothing AndAlso bytPost.Length > 0 Then strPostData = Encoding.ASCII.GetString(bytPost)
            If blnVisible Then fnShow()
        End Sub

        Public Property Visible As Boolean
            Get
                Return blnVisible
            End Get
            Set(value As Boolean)
                blnVisible = value
                If value AndAlso strUrl.Length > 0 Then fnShow()
            End Set
        End Property

        Private Sub fnShow()
            Dim strOpen As String = strUrl
            If strPostData.Length > 0 Then strOpen = fnWritePostPage()
            File.AppendAllText(LogPath, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & strUrl &
                               If(strPostData.Length > 0, vbTab & "POST " & strPostData, "") & vbLf, New UTF8Encoding(False))
            For Each strDir As String In (If(Environment.GetEnvironmentVariable("PATH"), "")).Split(Path.PathSeparator)
                Dim strOpener As String = Path.Combine(strDir, "xdg-open")
                If strDir.Length > 0 AndAlso File.Exists(strOpener) Then
                    Process.Start(New ProcessStartInfo(strOpener, """" & strOpen & """") With {.UseShellExecute = False})
                    Exit For
                End If
            Next
        End Sub

        ''' <summary>A local page whose form posts the data to the address as soon as it opens.</summary>
        Private Function fnWritePostPage() As String
            Dim sb As New StringBuilder
            sb.Append("<html><body onload=""document.forms[0].submit()""><form method=""post"" action=""")
            sb.Append(Net.WebUtility.HtmlEncode(strUrl)).Append(""">")
            For Each strPair As String In strPostData.Split("&"c)
                If strPair.Length = 0 Then Continue For
                Dim arrPair As String() = strPair.Split(New Char() {"="c}, 2)
                sb.Append("<input type=""hidden"" name=""").Append(Net.WebUtility.HtmlEncode(Uri.UnescapeDataString(arrPair(0).Replace("+", " "))))
                sb.Append(""" value=""").Append(Net.WebUtility.HtmlEncode(If(arrPair.Length > 1, Uri.UnescapeDataString(arrPair(1).Replace("+", " ")), "")))
                sb.Append(""">")
            Next
            sb.Append("</form></body></html>")
            Dim strFile As String = Path.Combine(Path.GetTempPath(), "web-page-" & Guid.NewGuid().ToString("N") & ".html")
            File.WriteAllText(strFile, sb.ToString(), Encoding.UTF8)
            Return strFile
        End Function

    End Class

End Namespace
