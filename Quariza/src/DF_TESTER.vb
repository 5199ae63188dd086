''' <summary>
''' Measures elapsed time between named checkpoints. Each point is a memo plus the time it was
''' taken, appended in order to arlStopPoint, starting with "*Create" from the constructor.
''' fnGetReportText and fnGetTotalMilliseconds each add an "END" point before reading, so every call
''' lengthens the list. fnGetMilliseconds keeps a separate lap time in dtTimeCurrent.
''' </summary>
Public Class DF_TESTER

    Private Structure stStopPoint
        Dim strMemo As String
        Dim dtTimePoint As DateTime
    End Structure
    ''' <summary>
    ''' Holds boxed stStopPoint values in insertion order; nothing here removes them.
    ''' </summary>
    Private arlStopPoint As New ArrayList
    Private dtTimeCurrent As DateTime

    Public Sub New()
        Dim stPoint As stStopPoint
        stPoint.strMemo = "*Create"
        stPoint.dtTimePoint = Now
        dtTimeCurrent = Now
        arlStopPoint.Add(stPoint)
    End Sub

    Public Sub fnSetPoint(ByVal strMemo As String)
        Try
            Dim stPoint As stStopPoint
            stPoint.strMemo = strMemo
            stPoint.dtTimePoint = Now
            arlStopPoint.Add(stPoint)
        Catch eError As Exception
            Throw New Exception("DF_TESTER:fnSetPoint" & eError.Message & ControlChars.NewLine, eError)
        Finally

        End Try
    End Sub

    Public Sub fnShowReport()
        MsgBox(fnGetReportText(), MsgBoxStyle.Information)
    End Sub

    Public Function fnGetReportText() As String
        fnSetPoint("END")
        Dim stRun As stStopPoint
        Dim stCurrent As stStopPoint
        Dim strRtn As String = ""
        Try
            For intIndex As Integer = 0 To arlStopPoint.Count - 1
                ' Index 0 compares the first point with itself, so its line shows Start instead of
                ' an elapsed time.
                If intIndex = 0 Then
                    stRun = CType(arlStopPoint(0), stStopPoint)
                Else
                    stRun = CType(arlStopPoint(intIndex - 1), stStopPoint)
                End If
                stCurrent = CType(arlStopPoint(intIndex), stStopPoint)
                If intIndex = 0 Then
                    strRtn = strRtn & stCurrent.strMemo & ":" & stCurrent.dtTimePoint.ToLongTimeString() & vbTab & "//걸린시간(밀리초):Start" & vbNewLine
                Else
                    ' Each later line shows milliseconds since the previous point: *Create at
                    ' 10:00:00.000, "load" at 10:00:01.250 and END at 10:00:02.000 give 1250 and
                    ' 750 before formatting.
                    strRtn = strRtn & ":" & stCurrent.strMemo & ":" & stCurrent.dtTimePoint.ToLongTimeString() & vbTab & "//걸린시간(밀리초):" & DF.fnFormatComma(CStr(stCurrent.dtTimePoint.Subtract(stRun.dtTimePoint).TotalMilliseconds), 2, False, False) & vbNewLine
                End If
            Next
            If arlStopPoint.Count > 1 Then
                stRun = CType(arlStopPoint(0), stStopPoint)
                stCurrent = CType(arlStopPoint(arlStopPoint.Count - 1), stStopPoint)
                ' The total runs from the first point to the last, 2000 in the example above.
                strRtn = strRtn & vbNewLine & "**총시간(밀리초):" & DF.fnFormatComma(CStr(stCurrent.dtTimePoint.Subtract(stRun.dtTimePoint).TotalMilliseconds), 2, False, False) & vbNewLine
            End If
        Catch eError As Exception
            Throw New Exception("DF_TESTER:fnShowReport" & eError.Message & ControlChars.NewLine, eError)
        Finally

        End Try
        Return strRtn
    End Function

    Public Function fnGetTotalMilliseconds() As Double
        fnSetPoint("END")
        Dim dblRtn As Double
        Try
            If arlStopPoint.Count > 1 Then
                Dim stRun As stStopPoint
                Dim stCurrent As stStopPoint
                stRun = CType(arlStopPoint(0), stStopPoint)
                stCurrent = CType(arlStopPoint(arlStopPoint.Count - 1), stStopPoint)
                dblRtn = stCurrent.dtTimePoint.Subtract(stRun.dtTimePoint).TotalMilliseconds
            End If
        Catch eError As Exception
            Throw New Exception("DF_TESTER:fnGetTotalMilliseconds" & eError.Message & ControlChars.NewLine, eError)
        Finally

        End Try
        Return dblRtn
    End Function
    Public Function fnGetMilliseconds() As Double
        Dim dblRtn As Double
        ' Returns milliseconds since construction or the previous call, then restarts the lap; Now
        ' is read twice, so the gap between the two reads is counted in neither lap.
        dblRtn = Now.Subtract(dtTimeCurrent).TotalMilliseconds
        dtTimeCurrent = Now
        Return dblRtn
    End Function
End Class
