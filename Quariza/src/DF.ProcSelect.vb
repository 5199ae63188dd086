' Formats company numbers and allergen code lists, and runs SQL Server stored procedures into a
' DataSet, a DataTable or a scalar. Every procedure runner turns Nothing parameter values into
' DBNull before sending them, and on failure rethrows a new exception that carries the procedure
' name, a "name=value" summary of the parameters and the original exception as inner exception.
' With the debug flag set, the runners first build that summary, and all but the scalar ones show
' it in a message box before the query runs. The scalar path has two overloads: the ParamArray one
' packs the parameter values into a single MyCode row and hands off to the row-list overload,
' which runs the procedure once per row.
Imports System.Data.SqlClient
Imports System
Imports System.Collections.Generic
Imports System.Security.Cryptography

Partial Public Class DF

    ''' <summary>
    ''' Splits the result of fnGetNumber into dash groups by its length, e.g. "12345" gives
    ''' "123-45", "1234567890" gives "123-45-67890", "1234567890123" gives "123456-7890123". Any
    ''' exception is swallowed and rs is returned as it stood, normally "".
    ''' </summary>
    Public Shared Function fnFormatCompanyNO(ByVal Number As String) As String
        Dim rs As String = ""

        Try

            Number = fnGetNumber(Number, True)
            ' An empty result short-circuits to "", so the Mid calls below never see a zero-length
            ' string.
            If Number.Length = 0 Then Return ""
            With Number
                Select Case .Length
                    Case Is <= 3
                        rs = Number

                    ' Lengths 4 and 5 get one dash after the third character; up to 3 characters
                    ' pass through unchanged.
                    Case Is <= 5
                        rs = Mid(Number, 1, 3) & "-" &
                            Mid(Number, 4, Number.Length - 3)

                    ' Lengths 6 to 10 give a 3-2-rest pattern; for length 6 the last group is a
                    ' single character.
                    Case Is <= 10
                        rs = Mid(Number, 1, 3) & "-" &
                            Mid(Number, 4, 2) & "-" &
                            Mid(Number, 6, Number.Length - 5)

                    ' Anything longer than 10 characters switches to a 6-rest pattern with only
                    ' one dash.
                    Case Else
                        rs = Mid(Number, 1, 6) & "-" &
                            Mid(Number, 7, Number.Length - 6)
                End Select
            End With

        Catch ex As Exception

        End Try

        Return rs

    End Function

    ''' <summary>
    ''' Turns a list of numeric codes into the matching "number.name" entries from ptAlg, joined by
    ''' commas in table order. For example, " 1, 3,5" yields
    ''' "1.&lt;name&gt;,3.&lt;name&gt;,5.&lt;name&gt;". Unknown numbers are dropped, and repeated
    ''' numbers still appear once. Exceptions are swallowed and whatever rValue held is returned.
    ''' </summary>
    Public Shared Function fnFormatAlg(ByVal strValue As String) As String

        Dim rValue As String = ""
        ' Each comma-separated entry is "code.name". Only the part before the first dot is
        ' compared with the input, and the order here decides the output order.
        Dim ptAlg As String = "1.난류,2.우유,3.메밀,4.땅콩,5.대두,6.밀,7.고등어,8.게,9.새우,10.돼지고기,11.복숭아,12.토마토,13.아황산류,14.호두,15.닭고기,16.쇠고기,17.오징어,18.조개류"
        Try
            ' Spaces are removed and commas become dots, so "1,3" and "1.3" are treated alike. The
            ' outer dots are trimmed so the framing below does not double them.
            strValue =
                strValue.Replace(" ", "").Replace(",", ".").TrimEnd(".").TrimStart(".")
            ' Framing with dots puts a delimiter on both sides of every code. For example, "1,3"
            ' becomes ".1.3.".
            strValue = "." & strValue & "."

            For Each f In ptAlg.Split(",")
                ' Searching for ".code." rather than "code" keeps "1" from matching inside ".10."
                ' or ".13.".
                If InStr(strValue, "." & f.Split(".")(0) & ".") > 0 Then
                    rValue = rValue & f & ","
                End If
            Next
            rValue = rValue.TrimEnd(",")

        Catch ex As Exception

        End Try

        Return rValue

    End Function

    ''' <summary>
    ''' Runs stored procedure strProc and fills a DataSet with every result set it returns. Each
    ''' result set becomes a table (Table, Table1 and so on). strMeText is not read.
    ''' </summary>
    Public Shared Function fnGetExecProcSELECTDataSet(ByVal blnDedugTF As Boolean, ByVal ConnectionString As String, ByVal strMeText As String,
                                        ByVal strProc As String, ByVal ParamArray pa() As SqlClient.SqlParameter) As DataSet

        Dim ds As New DataSet
        Dim cn As New SqlConnection(ConnectionString)
        Dim da As SqlDataAdapter

        Dim strError As String = ""

        ' The debug summary looks like "@id=5, @name='a', @flag=1". Text, date and unlisted types
        ' are quoted, numeric types are not, and Bit is shown as 0 or 1.
        If blnDedugTF Then
            Try
                For Each p As SqlParameter In pa
                    ' The Nothing check has to come before ToString below, and it changes the
                    ' caller's parameter objects in place.
                    If p.Value Is Nothing Then p.Value = DBNull.Value

                    Select Case p.SqlDbType
                        Case SqlDbType.VarChar, SqlDbType.SmallDateTime, SqlDbType.DateTime
                            strError &= p.ParameterName & "='" & p.Value.ToString & "', "

                        Case SqlDbType.Bit
                            If p.Value = False Then
                                strError &= p.ParameterName & "=0, "
                            Else
                                strError &= p.ParameterName & "=1, "
                            End If

                        Case SqlDbType.Int, SqlDbType.SmallInt, SqlDbType.BigInt, SqlDbType.SmallMoney, SqlDbType.Float, SqlDbType.Real
                            strError &= p.ParameterName & "=" & p.Value.ToString & ", "

                        Case Else
                            strError &= p.ParameterName & "='" & p.Value.ToString & "', "

                    End Select
                Next
                ' Trimming the space first and then the comma removes the trailing ", " left by
                ' the last parameter.
                strError = strError.TrimEnd(" ").TrimEnd(",")
                ' MsgBox blocks until the user dismisses it, so the query waits on the dialog.
                MsgBox(strError)
            Catch ex As Exception

            End Try
        End If

        Try
            da = New SqlDataAdapter(strProc, cn)
            ' Sixty seconds here, whereas the ArrayList overloads keep the SqlCommand default of
            ' 30 seconds.
            da.SelectCommand.CommandTimeout = 60
            da.SelectCommand.CommandType = CommandType.StoredProcedure

            For Each p As SqlParameter In pa
                If p.Value Is Nothing Then p.Value = DBNull.Value
            Next

            ' AddRange attaches the caller's SqlParameter objects themselves, and ADO.NET rejects
            ' adding a parameter that already belongs to another command's collection.
            da.SelectCommand.Parameters.AddRange(pa)

            ds.Clear()
            ' cn is never opened here, so Fill opens the connection itself and closes it again
            ' when it is done.
            da.Fill(ds)

        Catch ex As Exception

            ' Builds the same summary for the error message. When the debug flag was on, strError
            ' already holds the earlier summary and this one is appended after it.
            Try
                For Each p As SqlParameter In pa
                    If p.Value Is Nothing Then p.Value = DBNull.Value
                    Select Case p.SqlDbType
                        Case SqlDbType.VarChar, SqlDbType.SmallDateTime, SqlDbType.DateTime
                            strError &= p.ParameterName & "='" & p.Value.ToString & "', "

                        Case SqlDbType.Bit
                            If p.Value = False Then
                                strError &= p.ParameterName & "=0, "
                            Else
                                strError &= p.ParameterName & "=1, "
                            End If

                        Case SqlDbType.Int, SqlDbType.SmallInt, SqlDbType.BigInt, SqlDbType.SmallMoney, SqlDbType.Float, SqlDbType.Real
                            strError &= p.ParameterName & "=" & p.Value.ToString & ", "

                        Case Else
                            strError &= p.ParameterName & "='" & p.Value.ToString & "', "

                    End Select
                Next
                strError = strError.TrimEnd(" ").TrimEnd(",")

            Catch ex2 As Exception

            End Try


            ' The inner exception is kept, so callers can still reach the original SqlException.
            Throw New Exception("fnGetExecProcSELECT Error:" & ex.Message & vbNewLine & strProc & " " & strError, ex)

        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Same as the ParamArray DataSet overload, but the parameters come in an ArrayList and are
    ''' added one by one. There is no explicit timeout, and strMeText is not read.
    ''' </summary>
    Public Shared Function fnGetExecProcSELECTDataSet(ByVal blnDedugTF As Boolean, ByVal ConnectionString As String, ByVal strMeText As String,
                                                      ByVal strProc As String, ByVal aryPara As ArrayList) As DataSet

        Dim ds As New DataSet
        Dim cn As New SqlConnection(ConnectionString)
        Dim da As SqlDataAdapter

        Dim strError As String = ""

        If blnDedugTF Then
            Try
                For Each p As SqlParameter In aryPara
                    If p.Value Is Nothing Then p.Value = DBNull.Value

                    Select Case p.SqlDbType
                        Case SqlDbType.VarChar, SqlDbType.SmallDateTime, SqlDbType.DateTime
                            strError &= p.ParameterName & "='" & p.Value.ToString & "', "

                        Case SqlDbType.Bit
                            If p.Value = False Then
                                strError &= p.ParameterName & "=0, "
                            Else
                                strError &= p.ParameterName & "=1, "
                            End If

                        Case SqlDbType.Int, SqlDbType.SmallInt, SqlDbType.BigInt, SqlDbType.SmallMoney, SqlDbType.Float, SqlDbType.Real
                            strError &= p.ParameterName & "=" & p.Value.ToString & ", "

                        Case Else
                            strError &= p.ParameterName & "='" & p.Value.ToString & "', "

                    End Select
                Next
                strError = strError.TrimEnd(" ").TrimEnd(",")
                MsgBox(strError)

            Catch ex As Exception
            End Try
        End If
        Try
            da = New SqlDataAdapter(strProc, cn)

            da.SelectCommand.CommandType = CommandType.StoredProcedure

            ' Every item must be a SqlParameter, or the loop throws InvalidCastException. Nothing
            ' values are turned into DBNull here, so such parameters are sent as SQL NULL.
            For Each p As SqlParameter In aryPara
                If p.Value Is Nothing Then p.Value = DBNull.Value
                da.SelectCommand.Parameters.Add(p)
            Next

            ds.Clear()
            ' Because the connection is closed, Fill opens and closes it around the call.
            da.Fill(ds)

        Catch ex As Exception
            Try
                ' Unlike the other error paths, this loop does not convert Nothing to DBNull.
                ' Items already processed by the loop above were converted there.
                For Each p As SqlParameter In aryPara
                    Select Case p.SqlDbType
                        Case SqlDbType.VarChar, SqlDbType.SmallDateTime, SqlDbType.DateTime
                            strError &= p.ParameterName & "='" & p.Value.ToString & "', "

                        Case SqlDbType.Bit
                            If p.Value = False Then
                                strError &= p.ParameterName & "=0, "
                            Else
                                strError &= p.ParameterName & "=1, "
                            End If

                        Case SqlDbType.Int, SqlDbType.SmallInt, SqlDbType.BigInt, SqlDbType.SmallMoney, SqlDbType.Float, SqlDbType.Real
                            strError &= p.ParameterName & "=" & p.Value.ToString & ", "

                        Case Else
                            strError &= p.ParameterName & "='" & p.Value.ToString & "', "

                    End Select
                Next
                strError = strError.TrimEnd(" ").TrimEnd(",")
            Catch ex2 As Exception

            End Try


            ' The exception is wrapped in the same message shape as the ParamArray overloads, so
            ' callers can handle both alike.
            Throw New Exception("fnGetExecProcSELECT Error:" & ex.Message & vbNewLine & strProc & " " & strError, ex)

        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Runs strProc and returns only the first result set as a DataTable. The connection is opened
    ''' explicitly so that a session setting can be applied before the query.
    ''' </summary>
    Public Shared Function fnGetExecProcSELECT(ByVal blnDedugTF As Boolean, ByVal ConnectionString As String, ByVal strMeText As String,
                                                           ByVal strProc As String, ByVal ParamArray pa() As SqlClient.SqlParameter) As DataTable

        Dim dt As New DataTable
        Dim cn As New SqlConnection(ConnectionString)

        Dim da As SqlDataAdapter

        Dim strError As String = ""

        If blnDedugTF Then
            Try
                For Each p As SqlParameter In pa
                    If p.Value Is Nothing Then p.Value = DBNull.Value

                    Select Case p.SqlDbType
                        Case SqlDbType.VarChar, SqlDbType.SmallDateTime, SqlDbType.DateTime
                            strError &= p.ParameterName & "='" & p.Value.ToString & "', "

                        Case SqlDbType.Bit
                            If p.Value = False Then
                                strError &= p.ParameterName & "=0, "
                            Else
                                strError &= p.ParameterName & "=1, "
                            End If

                        Case SqlDbType.Int, SqlDbType.SmallInt, SqlDbType.BigInt, SqlDbType.SmallMoney, SqlDbType.Float, SqlDbType.Real
                            strError &= p.ParameterName & "=" & p.Value.ToString & ", "

                        Case Else
                            strError &= p.ParameterName & "='" & p.Value.ToString & "', "

                    End Select
                Next
                strError = strError.TrimEnd(" ").TrimEnd(",")
                MsgBox(strError)

            Catch ex As Exception
                ' ignore the debug information pop up

            End Try
        End If

        Try
            ' The explicit Open is what lets SET ARITHABORT ON and the procedure share one
            ' session. Fill then leaves the already open connection open, which is why Finally
            ' closes it.
            cn.Open()

            ' ARITHABORT is a per-connection setting, so it only affects the Fill below because
            ' both use the same open cn.
            Dim cmd As SqlCommand = New SqlCommand("SET ARITHABORT ON", cn)
            cmd.ExecuteNonQuery()

            da = New SqlDataAdapter(strProc, cn)
            ' Five minutes, much longer than the DataSet overload's 60 seconds.
            da.SelectCommand.CommandTimeout = 300
            da.SelectCommand.CommandType = CommandType.StoredProcedure

            For Each p As SqlParameter In pa
                If p.Value Is Nothing Then p.Value = DBNull.Value
            Next

            da.SelectCommand.Parameters.AddRange(pa)

            dt.Clear()
            ' When the procedure returns several result sets, only the first reaches dt.
            da.Fill(dt)

        Catch ex As Exception
            Try
                For Each p As SqlParameter In pa
                    If p.Value Is Nothing Then p.Value = DBNull.Value
                    Select Case p.SqlDbType
                        Case SqlDbType.VarChar, SqlDbType.SmallDateTime, SqlDbType.DateTime
                            strError &= p.ParameterName & "='" & p.Value.ToString & "', "

                        Case SqlDbType.Bit
                            If p.Value = False Then
                                strError &= p.ParameterName & "=0, "
                            Else
                                strError &= p.ParameterName & "=1, "
                            End If

                        Case SqlDbType.Int, SqlDbType.SmallInt, SqlDbType.BigInt, SqlDbType.SmallMoney, SqlDbType.Float, SqlDbType.Real
                            strError &= p.ParameterName & "=" & p.Value.ToString & ", "

                        Case Else
                            strError &= p.ParameterName & "='" & p.Value.ToString & "', "

                    End Select
                Next
                strError = strError.TrimEnd(" ").TrimEnd(",")

            Catch ex2 As Exception

            End Try

            Throw New Exception("fnGetExecProcSELECT Error:" & ex.Message & vbNewLine & strProc & " " & strError, ex)

        Finally
            ' The close runs on success and on failure; on failure that happens before the wrapped
            ' exception leaves the method.
            cn.Close()
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' The ArrayList counterpart of the DataTable runner. It has no ARITHABORT step and no explicit
    ''' timeout, and it lets Fill open and close the connection itself.
    ''' </summary>
    Public Shared Function fnGetExecProcSELECT(ByVal blnDedugTF As Boolean, ByVal ConnectionString As String, ByVal strMeText As String,
                                               ByVal strProc As String, ByVal aryPara As ArrayList) As DataTable

        Dim dt As New DataTable
        Dim cn As New SqlConnection(ConnectionString)
        Dim da As SqlDataAdapter

        Dim strError As String = ""

        If blnDedugTF Then
            Try
                For Each p As SqlParameter In aryPara
                    If p.Value Is Nothing Then p.Value = DBNull.Value

                    Select Case p.SqlDbType
                        Case SqlDbType.VarChar, SqlDbType.SmallDateTime, SqlDbType.DateTime
                            strError &= p.ParameterName & "='" & p.Value.ToString & "', "

                        Case SqlDbType.Bit
                            If p.Value = False Then
                                strError &= p.ParameterName & "=0, "
                            Else
                                strError &= p.ParameterName & "=1, "
                            End If

                        Case SqlDbType.Int, SqlDbType.SmallInt, SqlDbType.BigInt, SqlDbType.SmallMoney, SqlDbType.Float, SqlDbType.Real
                            strError &= p.ParameterName & "=" & p.Value.ToString & ", "

                        Case Else
                            strError &= p.ParameterName & "='" & p.Value.ToString & "', "

                    End Select
                Next
                strError = strError.TrimEnd(" ").TrimEnd(",")
                MsgBox(strError)

            Catch ex As Exception
                ' ignore the debug information pop up
            End Try
        End If

        Try
            da = New SqlDataAdapter(strProc, cn)

            da.SelectCommand.CommandType = CommandType.StoredProcedure

            For Each p As SqlParameter In aryPara
                If p.Value Is Nothing Then p.Value = DBNull.Value
                ' Each item must be a SqlParameter. Adding it ties that parameter object to this
                ' command's collection.
                da.SelectCommand.Parameters.Add(p)
            Next

            dt.Clear()
            ' When the procedure returns several result sets, only the first fills dt.
            da.Fill(dt)

        Catch ex As Exception
            Try
                For Each p As SqlParameter In aryPara
                    Select Case p.SqlDbType
                        Case SqlDbType.VarChar, SqlDbType.SmallDateTime, SqlDbType.DateTime
                            strError &= p.ParameterName & "='" & p.Value.ToString & "', "

                        Case SqlDbType.Bit
                            If p.Value = False Then
                                strError &= p.ParameterName & "=0, "
                            Else
                                strError &= p.ParameterName & "=1, "
                            End If

                        Case SqlDbType.Int, SqlDbType.SmallInt, SqlDbType.BigInt, SqlDbType.SmallMoney, SqlDbType.Float, SqlDbType.Real
                            strError &= p.ParameterName & "=" & p.Value.ToString & ", "

                        Case Else
                            strError &= p.ParameterName & "='" & p.Value.ToString & "', "

                    End Select
                Next
                strError = strError.TrimEnd(" ").TrimEnd(",")
            Catch ex2 As Exception
            End Try
            Throw New Exception("fnGetExecProcSELECT Error:" & ex.Message & vbNewLine & strProc & " " & strError, ex)

        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Wraps the parameter values into one MyCode row, in pa order, and delegates to the row-list
    ''' overload. The procedure therefore runs once, and that single scalar is returned.
    ''' </summary>
    Public Overloads Shared Function fnGetExecProcScalar(ByVal blnDedugTF As Boolean, ByVal ConnectionString As String,
                                                         ByVal strMeText As String,
                                                         ByVal strProc As String, ByVal ParamArray pa() As SqlClient.SqlParameter) As Object
        Dim aryDatarRow As New ArrayList

        ' The MyCode row is built with "0" and then receives one fnCodeAdd call per parameter.
        aryDatarRow.Add(New MyCode("0"))

        For Each p As SqlParameter In pa
            ' Nothing is replaced before the value is copied into the row, so the row holds DBNull
            ' rather than Nothing.
            If p.Value Is Nothing Then p.Value = DBNull.Value
            MyCode.fnCtype(aryDatarRow(0)).fnCodeAdd(p.Value)
        Next

        ' pa is passed on as the same parameter objects; the next overload overwrites their values
        ' from the row.
        Return fnGetExecProcScalar(blnDedugTF, ConnectionString, strMeText, strProc, aryDatarRow, pa)

    End Function

    ''' <summary>
    ''' Runs strProc once per MyCode row in aryDatarRow. Before each run, parameter i takes
    ''' row.Rcodes(i), and the scalar result is written back to row.fnText as text. The return value
    ''' is the scalar from the last row, or 0 if the list is empty.
    ''' </summary>
    Public Overloads Shared Function fnGetExecProcScalar(ByVal blnDedugTF As Boolean, ByVal ConnectionString As String, ByVal strMeText As String,
                                                         ByVal strProc As String, ByVal aryDatarRow As ArrayList, ByVal ParamArray pa() As SqlClient.SqlParameter) As Object

        Dim strError As String = ""

        ' In this overload the debug summary is only built, never shown. It ends up in the error
        ' message if the call fails.
        If blnDedugTF Then
            ' debug for sql check
            Try
                For Each p As SqlParameter In pa
                    If p.Value Is Nothing Then p.Value = DBNull.Value

                    Select Case p.SqlDbType
                        Case SqlDbType.VarChar, SqlDbType.SmallDateTime, SqlDbType.DateTime
                            strError &= p.ParameterName & "='" & p.Value.ToString & "', "

                        Case SqlDbType.Bit
                            If p.Value = False Then
                                strError &= p.ParameterName & "=0, "
                            Else
                                strError &= p.ParameterName & "=1, "
                            End If

                        Case SqlDbType.Int, SqlDbType.SmallInt, SqlDbType.BigInt, SqlDbType.SmallMoney, SqlDbType.Float, SqlDbType.Real
                            strError &= p.ParameterName & "=" & p.Value.ToString & ", "

                        Case Else
                            strError &= p.ParameterName & "='" & p.Value.ToString & "', "

                    End Select
                Next
                strError = strError.TrimEnd(" ").TrimEnd(",")

            Catch ex As Exception
                ' ignore the debug information pop up
            End Try
        End If

        'output
        Dim objResult As Object = 0

        ' objResult starts at 0 and keeps that value when aryDatarRow has no rows, because
        ' ExecuteScalar never runs.
        Dim cn As New SqlConnection(ConnectionString)
        Dim cmd As SqlCommand = cn.CreateCommand()
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = strProc
            For Each p As SqlParameter In pa
                If p.Value Is Nothing Then p.Value = DBNull.Value
            Next

            ' The same parameter objects are reused for every row; only their Value changes
            ' between executions.
            cmd.Parameters.AddRange(pa)

            cn.Open()
            ' ii is an Int16 index into Rcodes, matched to the position of each parameter in pa.
            Dim ii As Int16 = 0
            ' Ten minutes per execution, the longest timeout of all the runners.
            cmd.CommandTimeout = 600

            ' Every item must be a MyCode, or the loop throws InvalidCastException, which is
            ' wrapped like any other failure.
            For Each row As MyCode In aryDatarRow
                ii = 0
                For Each para As SqlParameter In pa
                    ' For example, with pa = (@a, @b), @a gets row.Rcodes(0) and @b gets
                    ' row.Rcodes(1).
                    para.Value = row.Rcodes(ii)
                    ii += 1
                Next

                ' ExecuteScalar returns the first column of the first row, Nothing when there are
                ' no rows, and DBNull for a SQL NULL.
                objResult = cmd.ExecuteScalar
                ' No rows gives "". A DBNull result also becomes "" through ToString, so the text
                ' cannot tell the two apart.
                If objResult Is Nothing Then
                    row.fnText = ""
                Else
                    row.fnText = objResult.ToString
                End If
            Next

        Catch ex As Exception

            Try
                For Each p As SqlParameter In pa
                    If p.Value Is Nothing Then p.Value = DBNull.Value
                    Select Case p.SqlDbType
                        Case SqlDbType.VarChar, SqlDbType.SmallDateTime, SqlDbType.DateTime
                            strError &= p.ParameterName & "='" & p.Value.ToString & "', "

                        Case SqlDbType.Bit
                            If p.Value = False Then
                                strError &= p.ParameterName & "=0, "
                            Else
                                strError &= p.ParameterName & "=1, "
                            End If

                        ' This error summary, unlike the debug one, also prints Money without
                        ' quotes.
                        Case SqlDbType.Int, SqlDbType.SmallInt, SqlDbType.BigInt, SqlDbType.Money, SqlDbType.SmallMoney, SqlDbType.Float, SqlDbType.Real
                            strError &= p.ParameterName & "=" & p.Value.ToString & ", "

                        Case Else
                            strError &= p.ParameterName & "='" & p.Value.ToString & "', "

                    End Select
                Next
                strError = strError.TrimEnd(" ").TrimEnd(",")

            Catch ex2 As Exception

            End Try

            ' The message includes the last scalar obtained before the failure, which is 0 if the
            ' first execution failed.
            Throw New Exception("fnGetExecProcScalar Error2-Result:" & Convert.ToString(objResult) & vbNewLine & strProc & " " & strError & vbNewLine & ex.Message, ex)
        Finally
            ' Closes the connection on success and on failure, after every row has been run or the
            ' first one has failed.
            cn.Close()
        End Try

        ' Each row's result is also kept in its fnText, so callers using the row-list overload
        ' read the per-row values there.
        Return objResult
    End Function

End Class
