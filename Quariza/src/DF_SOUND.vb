''' <summary>
''' Plays a wave file a set number of times on a background thread so the caller does not wait for
''' playback. fnPlayEffect checks that the file exists and that a wave-out device is present, then
''' stores the file name and repeat count in module fields. It starts SoundOut only when PlayStatus
''' is False. SoundOut re-checks PlayStatus before each repeat, so StopEffect clearing it ends the
''' loop after the current repeat. Exceptions are caught and ignored throughout.
''' </summary>
Public Module DF_SOUND

    Private Declare Function PlaySound Lib "winmm.dll" Alias "sndPlaySoundA" _
          (ByRef lpszName As String, ByVal dwFlags As Integer) As Integer
    Private Declare Function waveOutGetNumDevs Lib "winmm.dll" () As Integer
    Private HasSound As Boolean = False
    Private PlayStatus As Boolean = False
    Private CurrentFileName As String = ""
    Private intRepeatCount As Integer = 1

    Private Const SND_APPLICATION As Integer = &H80

    '응용정의이벤트변수. SND_APPLICATION : 응용정의이벤트를지정
    Private Const SND_ASYNC As Integer = &H1

    '비동기재생을하도록. SND_ASYNC : 사운드를비동기적으로재생
    Private Const SND_NOSTOP As Integer = &H10

    '상태에상관없이재생. SND_NOSTOP : 이미다른사운드가재생중인경우그사운드를중단시키지않음
    Private Const SND_FILENAME As Integer = &H20000

    Private Const SND_NODEFAULT As Integer = &H2

    '기본사운드가없으면조용히넘어감. SND_NODEFAULT : 찾지못할경우기본사운드재생안함
    Public Event PlayerStop()

    Private Function IsSoundSupported() As Boolean
        Dim blnRtn As Boolean
        If waveOutGetNumDevs() > 0 Then blnRtn = True
        Return blnRtn
    End Function

    Public Sub fnPlayEffect(ByVal FileName As String, Optional ByVal inRepeatCount As Integer = 1)
        Try
            If System.IO.File.Exists(FileName) = False Then Exit Sub
            If IsSoundSupported() = False Then Exit Sub
            Dim t As New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf SoundOut))
            t.IsBackground = True
            t.Name = "Effect"
            ' The running thread reads these fields, so a call made during playback only changes
            ' the file used by later repeats; the repeat count is fixed once the loop starts.
            CurrentFileName = FileName
            intRepeatCount = inRepeatCount
            If PlayStatus Then
            Else
                PlayStatus = True
                t.Start()
            End If
        Catch SoundPlayException As System.Exception
        End Try
    End Sub

    Public Sub StopEffect()
        Try
            If PlayStatus Then
                PlayStatus = False
                Dim str As String = Nothing
                PlaySound(str, 0)
            End If
            RaiseEvent PlayerStop()
        Catch SoundStopException As System.Exception
        End Try
    End Sub

    Private Sub SoundOut()
        Try
            Dim i As Integer
            If IsSoundSupported() Then
                PlayStatus = True
                For i = 1 To intRepeatCount
                    If Not PlayStatus Then Exit For
                    ' Without SND_ASYNC each call returns only after the sound ends, which is why
                    ' this runs on its own thread.
                    PlaySound(CurrentFileName, SND_FILENAME Or SND_NODEFAULT)
                Next
            Else
                Beep()
                Beep()
            End If
            ' PlayerStop is raised while PlayStatus is still True, so a fnPlayEffect call from a
            ' handler starts no new thread; after StopEffect the event can fire twice, once there
            ' and once here.
            RaiseEvent PlayerStop()
            PlayStatus = False
        Catch SoundPlayException As System.Exception
        End Try
    End Sub

End Module
