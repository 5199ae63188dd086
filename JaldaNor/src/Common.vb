Imports System.IO

Module Common
    ''' <summary>
    ''' Each shorter overload passes empty strings for the parts it lacks and ends in the
    ''' four-string version, so every report is written to the file in one line format.
    ''' </summary>
    Public Sub fnErrorReport(ByVal ex As Exception)
        Call fnErrorReport("", ex)
    End Sub

    Public Sub fnErrorReport(ByVal strSender As String, ByVal ex As Exception)
        Call fnErrorReport(strSender, ex, "")
    End Sub

    Public Sub fnErrorReport(ByVal strSender As String, ByVal ex As Exception, ByVal strEtcMemo As String)
        Call fnErrorReport(strSender, ex.Message, ex.StackTrace, strEtcMemo)
    End Sub

    ''' <summary>
    ''' Appends one line to a file whose name changes each day, giving one log file per day. The
    ''' path is relative, so the file lands in the process's current working directory. Any failure
    ''' to open or write the file is silently swallowed.
    ''' </summary>
    Public Sub fnErrorReport(ByVal strSender As String, ByVal strExMessage As String, ByVal strExTrann As String, ByVal strEtcMemo As String)

        Dim FileName As String = ""
        FileName = "Error_" & Now.ToString("yyyyMMdd") & ".txt"

        Try
            Using ssw As New StreamWriter(FileName, True)
                ssw.WriteLine("[" & Now.ToString & "]" & strSender & vbTab & strExMessage & vbTab & strExTrann & vbTab & strEtcMemo)
                ssw.Close()
            End Using
        Catch ex As Exception

        Finally

        End Try
    End Sub

    Public Function fnFormatComma(ByVal Value As String) As String
        fnFormatComma = ReturnMoney(2, Value)
    End Function

    Public Function FormatInteger(ByVal Value As String) As String
        FormatInteger = ReturnMoney(1, Value)
    End Function
    ''' <summary>
    ''' Style 1 strips commas, and style 2 reformats with thousands separators. Any other style
    ''' value returns an empty string.
    ''' </summary>
    Public Function ReturnMoney(ByVal wkstyle As Integer, ByVal wkmoney As String) As String
        Dim Rtnmoney As String = ""
        'wkstyle 1:ReturnIntegerMoney
        'wkstyle 2:ReturnCommaFormat

        Select Case wkstyle
            Case 1
                Try
                    ' For example, "1,234" becomes "1234". A Nothing input throws here and is
                    ' caught, returning "0".
                    Rtnmoney = wkmoney.Replace(",", "")
                    If Rtnmoney.Length = 0 Then Rtnmoney = "0"
                Catch ex As Exception
                    Rtnmoney = "0"
                End Try
            Case 2
                Try
                    If Not IsNumeric(wkmoney) Then
                        Rtnmoney = "0"
                    Else
                        ' Non-numeric, blank or "0" input gives "0". Otherwise "1234567" becomes
                        ' "1,234,567", and the "#,##0" pattern rounds fractions, so "12.6" becomes
                        ' "13".
                        If Trim(wkmoney) = "" Or wkmoney = "0" Then
                            Rtnmoney = "0"
                        Else
                            Rtnmoney = Format(Val(wkmoney.Replace(",", "")), "#,##0")
                        End If
                    End If
                Catch ex As Exception
                    Rtnmoney = "0"
                End Try
        End Select

        Return Rtnmoney
    End Function
End Module
