Imports System.Web
Imports System.Text
Imports GcmServer

Public Class DF_GCM

    ''' <summary>
    ''' Sends one push to strRegId, using strSender as the API key. It either returns True or
    ''' throws; it never returns False.
    ''' </summary>
    Public Shared Function push(ByVal strSender As String, ByVal strRegId As String, ByVal strTitle As String, ByVal strMessage As String, ByVal strUrl As String, ByVal strMsgDiv As String, ByVal aryAddData As ArrayList) As Boolean

        Dim tf as Boolean = False

        Try

            Dim gcmSender As Sender = New Sender(strSender) ' 사용자가 발급받은 API키를 사용한다.
            Dim gcmMessage As Message
            Dim builder As Message.Builder = New Message.Builder()

            ' Title and message are URL-encoded as UTF-8, while url and the extra fields are sent
            ' as given.
            strTitle = HttpUtility.UrlEncode(strTitle, Encoding.UTF8)
            strMessage = HttpUtility.UrlEncode(strMessage, Encoding.UTF8)

            builder.AddData("_id", 0)
            builder.AddData("title", strTitle)
            builder.AddData("msg", strMessage)
            builder.AddData("url", strUrl)


            ' aryAddData must not be Nothing and may hold only MyCode items.
            For Each xStruct As MyCode In aryAddData


                builder.AddData(xStruct.fnText, xStruct(0))

            Next
            gcmMessage = builder.Build()
            Dim gcmResult As Result = gcmSender.Send(gcmMessage, strRegId, 5)

            ' Set without checking gcmResult.
            tf = True

            '1:세부내용, _id: 메세지 번호, title: 타이틀, msg: 내용
            '2:가이드:EmpId=UserID : 직원 UserID 까지(직원코드)
            '3:출결 결과:EmpId=UserID$InoutTime=0800$GubunStr=지각$Comment=확인$Senario=1 : 직원아이디 $ 입력시간 입력구분 확인 출결의 경우 번호(사용하지않음)
            '4: 알림: EmpId=UserID

            '1: 세부내용 AdFlag=1 광고알림  sms 문자로 소팅시 붙임 / 광고알림 인경우 AgencyNumber 광고번호 붙임
            '2: 가이드: EmpId=UserID : 직원 UserID 까지(직원코드)
            '3: 출결 결과
            'SendTime : 알림목록 정보 . 디비
            '4: 출결 알림
            'SendTime : 알림목록 정보 . 디비

        Catch ex As Exception
            Throw ex
        End Try

        Return tf

    End Function
End Class
