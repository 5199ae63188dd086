' Stand-in for the GCM server library (namespace GcmServer) that Quariza's DF_GCM.vb uses: a
' Message built from data pairs and a Sender that posts it, with the API key, as a GCM HTTP
' request (JSON) to the push address. Only the members DF_GCM calls. The address comes from the
' appSettings key "GcmServerUrl" when the program's .config sets it.
Imports System.Collections.Generic
Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web.Script.Serialization

Namespace GcmServer

    Public Class Message

        Private ReadOnly dicData As Dictionary(Of String, Object)

        Private Sub New(ByVal dicFrom As Dictionary(Of String, Object))
            dicData = New Dictionary(Of String, Object)(dicFrom)
        End Sub

        Public ReadOnly Property Data As Dictionary(Of String, Object)
            Get
                Return dicData
            End Get
        End Property

        Public Class Builder

            Private ReadOnly dicData As New Dictionary(Of String, Object)

            Public Function AddData(ByVal strKey As String, ByVal objValue As Object) As Builder
                dicData(strKey) = objValue
                Return Me
            End Function

            Public Function Build() As Message
                Return New Message(dicData)
            End Function

        End Class

    End Class

    Public Class Result

        Public Property MessageId As String = ""
        Public Property ErrorCodeName As String = ""

    End Class

    Public Class Sender

        Private ReadOnly strApiKey As String

        Public Sub New(ByVal strKey As String)
            strApiKey = strKey
        End Sub

        ''' <summary>
        ''' Posts the message to strRegId; a failed post is tried again up to intRetries times
        ''' before its error is thrown.
        ''' </summary>
        Public Function Send(ByVal gcmMessage As Message, ByVal strRegId As String, ByVal intRetries As Integer) As Result
            Dim strUrl As String = ConfigurationManager.AppSettings("GcmServerUrl")
            If String.IsNullOrEmpty(strUrl) Then strUrl = "https://gcm-http.googleapis.com/gcm/send"
            Dim json As New JavaScriptSerializer()
            Dim body As New Dictionary(Of String, Object) From {
                {"registration_ids", New String() {strRegId}},
                {"data", gcmMessage.Data}}
            Dim bytBody As Byte() = Encoding.UTF8.GetBytes(json.Serialize(body))

            Dim intTry As Integer = 0
            Do
                Try
                    Dim request As HttpWebRequest = CType(WebRequest.Create(strUrl), HttpWebRequest)
                    request.Method = "POST"
                    request.ContentType = "application/json"
                    request.Headers.Add("Authorization", "key=" & strApiKey)
                    request.ContentLength = bytBody.Length
                    Using stmBody As Stream = request.GetRequestStream()
                        stmBody.Write(bytBody, 0, bytBody.Length)
                    End Using
                    Using response As WebResponse = request.GetResponse(), reader As New StreamReader(response.GetResponseStream(), Encoding.UTF8)
                        Dim answer = json.Deserialize(Of Dictionary(Of String, Object))(reader.ReadToEnd())
                        Dim gcmResult As New Result()
                        If answer IsNot Nothing AndAlso answer.ContainsKey("results") Then
                            Dim first = CType(CType(answer("results"), ArrayList)(0), Dictionary(Of String, Object))
                            If first.ContainsKey("message_id") Then gcmResult.MessageId = CStr(first("message_id"))
                            If first.ContainsKey("error") Then gcmResult.ErrorCodeName = CStr(first("error"))
                        End If
                        Return gcmResult
                    End Using
                Catch ex As WebException
                    intTry += 1
                    If intTry > intRetries Then Throw
                End Try
            Loop
        End Function

    End Class

End Namespace
