Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Wraps one accepted TcpClient. The read loop starts in the constructor and schedules itself again
''' after each chunk, raising LineReceived with decoded text. SendData writes strings back on the
''' same stream.
''' </summary>
Public Class ClsUserConnection
    Private Const READ_BUFFER_SIZE As Integer = 40000

    Private client As TcpClient
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds READ_BUFFER_SIZE + 1 bytes, and each read fills
    ''' at most the first READ_BUFFER_SIZE.
    ''' </summary>
    Private readBuffer(READ_BUFFER_SIZE) As Byte
    Private strName As String, strIP As String
    ''' <summary>
    ''' A single decoder lives for the whole connection. When a multi-byte UTF-8 character is split
    ''' across two reads, it keeps the leading bytes and joins them with the next chunk.
    ''' </summary>
    Private utf8Decoder As Decoder = Encoding.UTF8.GetDecoder()


    Public Sub New(ByVal client As TcpClient)
        Me.client = client
        strIP = client.Client.RemoteEndPoint.ToString

        Me.client.GetStream.BeginRead(readBuffer, 0, READ_BUFFER_SIZE, AddressOf StreamReceiver, Nothing)
    End Sub

    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal value As String)
            strName = value
        End Set
    End Property

    ''' <summary>
    ''' Data is whatever one read delivered, not necessarily one line. A message may arrive in
    ''' pieces, or several messages may arrive together.
    ''' </summary>
    Public Event LineReceived(ByVal sender As ClsUserConnection, ByVal Data As String)

    Public Function SendData(ByVal Data As String) As Boolean
        SendData = False
        Try
            SyncLock client.GetStream
                ' A new writer is made for each call and flushed but never disposed, so the
                ' network stream stays open. It writes UTF-8, the encoding the read side decodes.
                Dim buffer As New IO.StreamWriter(client.GetStream)
                buffer.Write(Data)
                buffer.Flush()
                SendData = True
            End SyncLock
        Catch ex As Exception
            ' Any write failure, for example on a closed connection, is reported only as False.
            SendData = False
        Finally
        End Try
    End Function

    Private Sub StreamReceiver(ByVal ar As IAsyncResult)
        Dim bytesRead As Integer

        Try
            SyncLock client.GetStream
                ' Finish asynchronous read into readBuffer and return number of bytes read.
                bytesRead = client.GetStream.EndRead(ar)
            End SyncLock

            ' Decoding happens before the zero-byte check, so a closed connection still raises
            ' LineReceived once, with an empty string.
            Dim chars(utf8Decoder.GetCharCount(readBuffer, 0, bytesRead) - 1) As Char
            utf8Decoder.GetChars(readBuffer, 0, bytesRead, chars, 0)
            Dim Data As String = New String(chars)
            RaiseEvent LineReceived(Me, Data)

            ' The remote side closed the connection.
            If bytesRead = 0 Then Return

            ' The read loop continues only from here; a zero-byte read or any exception ends it.
            SyncLock client.GetStream
                ' Asynchronously read the next 
                client.GetStream.BeginRead(readBuffer, 0, READ_BUFFER_SIZE, AddressOf StreamReceiver, Nothing)
            End SyncLock

        Catch
            ' Handle the exception raised due to the EndRead. 
            ' This exception is raised when the connection is closed. 
            Return
        End Try
    End Sub

    Public ReadOnly Property fnGetTcpClient As TcpClient
        Get
            Return client
        End Get
    End Property
End Class
