' Shared helpers of the DF class cover four jobs: running stored procedures for a single value or
' the first row, opening and closing MDI child or owned forms so that one instance per type (and
' name) is shown, showing fixed Korean prompts and a shared MessageBox window, and converting
' images between files, byte arrays, resized JPEG files and URLs. The database helpers create a
' new SqlConnection per call, attach the caller's own SqlParameter objects to the command, and
' close the connection in Finally. The form helpers search MdiChildren or OwnedForms by exact
' runtime type before showing anything. The image helpers copy data through MemoryStream buffers
' and close their file streams themselves.
Imports System.IO
Imports System.Windows
Imports System.Data.SqlClient
Imports System.Web

Partial Public Class DF

#Region "[공용]"

    '******************************************************
    'Desc : MyCode 리턴함수
    '******************************************************
    Public Overloads Shared Function fnGetExecProcScalar(ByVal blnDedugTF As Boolean, ByVal ConnectionString As String, ByVal strMeText As String, ByVal strProc As String, ByVal aryParameter As ArrayList, Optional ByVal aryDatarRow As ArrayList = Nothing) As Object

        '*** Debug ***
        Dim strDBG As String = ""
        ' With the debug flag set, a "name=value" list of every parameter is shown in a MsgBox
        ' before the procedure runs; any exception while building it is swallowed, so debugging
        ' can never stop the real call.
        If blnDedugTF = True Then
            Try
                ' This loop writes DBNull.Value into the caller's own parameter objects, so the
                ' change is still there after the call returns.
                For Each pa As SqlClient.SqlParameter In aryParameter
                    If pa.Value Is Nothing Then
                        pa.Value = DBNull.Value
                    End If
                    '파라메터에 값을 대입
                    Select Case pa.SqlDbType
                        '[문자형]
                        Case SqlDbType.Char, SqlDbType.NChar, SqlDbType.VarChar, SqlDbType.NVarChar, SqlDbType.Text, SqlDbType.NText
                            ' Text values are quoted and numbers are not. Example: parameters
                            ' @id=5 and @name="A" give "@id=5, @name='A', ".
                            strDBG &= pa.ParameterName & "='" & pa.Value.ToString & "', "
                            '[숫자형]
                        Case SqlDbType.BigInt, SqlDbType.Decimal, SqlDbType.Float, SqlDbType.Int, SqlDbType.Money, SqlDbType.Real, SqlDbType.SmallInt, SqlDbType.SmallMoney
                            strDBG &= pa.ParameterName & "=" & pa.Value.ToString & ", "
                            '[날자형]
                        Case SqlDbType.DateTime, SqlDbType.SmallDateTime, SqlDbType.UniqueIdentifier
                            strDBG &= pa.ParameterName & "='" & pa.Value.ToString & "', "
                            '[비트형]
                        Case SqlDbType.Bit
                            If pa.Value = False Then
                                strDBG &= pa.ParameterName & "=0, "
                            Else
                                strDBG &= pa.ParameterName & "=1, "
                            End If
                            '[기타형]
                        Case Else
                            strDBG &= pa.ParameterName & "='" & pa.Value.ToString & "', "
                    End Select
                Next
                ' The two trims remove the trailing ", " left by the last entry. Example: "@id=5,
                ' @name='A', " becomes "@id=5, @name='A'".
                strDBG = strDBG.TrimEnd(" ").TrimEnd(",")
                MsgBox(strDBG)
            Catch ex As Exception

            End Try
        End If

        ' Result starts at 0. In row mode with an empty aryDatarRow, no ExecuteScalar call is
        ' made, and 0 is what the caller gets back.
        Dim Result As Object = 0
        Dim con As New SqlClient.SqlConnection(ConnectionString)
        Dim cmd As SqlClient.SqlCommand = con.CreateCommand
        Try
            cmd.CommandType = System.Data.CommandType.StoredProcedure
            cmd.CommandText = strProc
            cmd.Parameters.Clear()
            'pa를 받아서 컬랙션을 구성하는 부분이 이해 안되서 수정
            For Each sq As SqlParameter In aryParameter
                If sq.Value Is Nothing Then sq.Value = DBNull.Value
                cmd.Parameters.Add(sq)
            Next
            ' The connection is opened only after the parameters are attached, and it is closed in
            ' Finally on both success and failure.
            con.Open()

            '신규 15.07.17
            If aryDatarRow Is Nothing Then
                ' ExecuteScalar returns the first column of the first row. It returns Nothing when
                ' no row comes back and DBNull.Value when that column is NULL.
                Result = cmd.ExecuteScalar()
            Else
                Dim i As Integer = 0
                Try
                    ' In row mode the one command runs once per item. Each item's indexed values
                    ' fill the parameters by position. Example: with parameters @a and @b,
                    ' dr(0)="X" and dr(1)=3 set @a="X" and @b=3. The scalar is then stored in
                    ' dr.fnText.
                    For Each dr As MyCode In aryDatarRow
                        i = 0
                        For Each sq As SqlParameter In aryParameter
                            sq.Value = dr(i)
                            i += 1
                        Next
                        Result = cmd.ExecuteScalar

                        ' A missing row gives "". A NULL value also gives "", because
                        ' DBNull.ToString returns an empty string.
                        If Result Is Nothing Then
                            dr.fnText = ""
                        Else
                            dr.fnText = Result.ToString()
                        End If
                    Next
                Catch ex As Exception
                    ' The message carries the procedure name and the last scalar read. This plain
                    ' Exception is not a SqlException, so the outer handler passes it through
                    ' unchanged.
                    Throw New Exception("fnGetExecProcScalar Error1:" & strProc & "/" & Result, ex)

                End Try
            End If

        Catch ex As SqlException
            ' Only SqlException is caught here. Other failures, such as a bad connection string or
            ' a cast error, reach the caller without the parameter listing.
            Dim strErrMsg As String = "fnGetExecProcScalar Error2-Result:" & Result.ToString() & vbCrLf & strProc & " "
            'debug모드변경
            '**** Debug ***
            Try
                ' Unlike the debug block, dates and text both fall to Case Else and are quoted.
                ' Numbers and bits are written bare.
                For Each pa As SqlClient.SqlParameter In aryParameter
                    '파라메터에 값을 대입
                    Select Case pa.SqlDbType
                        '[숫자형]
                        Case SqlDbType.BigInt, SqlDbType.Decimal, SqlDbType.Float, SqlDbType.Int, SqlDbType.Money, SqlDbType.Real, SqlDbType.SmallInt, SqlDbType.SmallMoney
                            strDBG &= pa.ParameterName & "=" & pa.Value.ToString & ", "
                            '[비트형]
                        Case SqlDbType.Bit
                            If pa.Value = False Then
                                strDBG &= pa.ParameterName & "=0, "
                            Else
                                strDBG &= pa.ParameterName & "=1, "
                            End If
                            '[문자,날자형]
                        Case Else
                            strDBG &= pa.ParameterName & "='" & pa.Value.ToString & "', "
                    End Select
                Next
                strDBG = strDBG.TrimEnd(" ").TrimEnd(",")
            Catch ex2 As Exception

            End Try
            ' The SqlException is kept as the inner exception, so its error number and server
            ' details stay available to the caller.
            Throw New Exception(strErrMsg & strDBG, ex)
        Finally
            con.Close()
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' This overload passes the ParamArray straight to fnGetExecProcSELECT and keeps only the first
    ''' row of the returned table.
    ''' </summary>
    Public Shared Function fnGetExecProcDataRow(ByVal blnDedugTF As Boolean, ByVal ConnectionString As String, ByVal strMeText As String, ByVal strProc As String, ByVal ParamArray pa() As System.Data.SqlClient.SqlParameter) As System.Data.DataRow
        Dim dt As DataTable
        Try
            dt = fnGetExecProcSELECT(blnDedugTF, ConnectionString, strMeText, strProc, pa)
        Catch ex As Exception
            Throw New Exception("fnGetExecProcDataRow Error:" & ex.Message & vbCrLf & strProc, ex)
        Finally
        End Try
        ' Zero rows give Nothing, so callers must test for Nothing before reading columns. Any
        ' rows after the first are ignored.
        If dt.Rows.Count > 0 Then
            Return dt.Rows(0)
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' This overload copies the ArrayList into a typed array so it can reuse the SELECT path. An
    ''' empty list gives pa(-1), a zero-length array.
    ''' </summary>
    Public Shared Function fnGetExecProcDataRow(ByVal blnDedugTF As Boolean, ByVal ConnectionString As String, ByVal strMeText As String, ByVal strProc As String, ByVal aryParameter As ArrayList) As System.Data.DataRow
        Dim dt As DataTable
        Dim pa(aryParameter.Count - 1) As SqlClient.SqlParameter
        Try
            For idx As Integer = 0 To aryParameter.Count - 1
                ' DirectCast throws for any item that is not a SqlParameter, and the Catch below
                ' wraps that error with the procedure name.
                pa(idx) = DirectCast(aryParameter(idx), SqlClient.SqlParameter)
            Next
            dt = fnGetExecProcSELECT(blnDedugTF, ConnectionString, strMeText, strProc, pa)
        Catch ex As Exception
            Throw New Exception("fnGetExecProcDataRow Error:" & ex.Message & vbCrLf & strProc, ex)
        Finally
        End Try
        If dt.Rows.Count > 0 Then
            Return dt.Rows(0)
        Else
            Return Nothing
        End If
    End Function
#End Region


#Region "[MDIForm Button]"
    ''' <summary>
    ''' 화면 동일 Form을 추가하지 못하게 체크
    ''' </summary>
    ''' <param name="mdiForm"></param>
    ''' <param name="paramForm"></param>
    ''' <remarks></remarks>
    Public Shared Sub fnAddUniqueForm(ByVal mdiForm As Windows.Forms.Form, ByRef paramForm As Windows.Forms.Form, Optional ByVal strFormName As String = "", Optional ByVal blnChageTF As Boolean = False)
        Dim blnChk As Boolean = False
        Try
            If strFormName = "" Then
                ' The default name is the last dot-separated part of the type name. Example:
                ' "Quariza.frmOrder" gives "frmOrder".
                strFormName = paramForm.GetType().ToString.Split(".")(paramForm.GetType().ToString.Split(".").Length - 1)
            End If
            ' A child counts as a duplicate only when both its runtime type and its Name match.
            ' Two forms of one type with different strFormName values can therefore be open side
            ' by side.
            For Each childForm As Windows.Forms.Form In mdiForm.MdiChildren
                If childForm.GetType() Is paramForm.GetType Then
                    If childForm.Name = strFormName Then
                        If blnChageTF = False Then
                            ' paramForm is ByRef, so the caller's variable is switched to the open
                            ' instance, and the instance the caller passed in is never shown.
                            paramForm = childForm
                            blnChk = True
                            If childForm.Visible = False Then
                                childForm.Show()
                            End If
                            childForm.Activate()
                            Exit Sub
                        Else
                            ' With blnChageTF True, the open instance is closed and the loop ends,
                            ' so the fresh paramForm replaces it below.
                            childForm.Close()
                            Exit For
                        End If

                    End If
                End If
            Next
            ' The Name is set before Show so that later calls can find this instance by name.
            paramForm.Name = strFormName
            paramForm.MdiParent = mdiForm
            paramForm.Show()
        Catch ex As Exception
            ' Errors are reported through fnErrorReportQuariZa and not rethrown, so a failed open
            ' leaves the caller running.
            fnErrorReportQuariZa(True, "", "", "ConnectionString", "AddUniqueForm", ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' TrgetForm를 Close 하고  OwnerForme를 활성화 시키기 (Form Move 버튼 사용시)
    ''' </summary>
    ''' <param name="TargetForm"></param>
    ''' <param name="OwnerForm"></param>
    ''' <remarks></remarks>
    Public Shared Sub fnFormCloseMyself(ByVal TargetForm As Windows.Forms.Form, ByVal OwnerForm As Windows.Forms.Form)
        Try
            ' The match is by type alone, with the name ignored, and only the first child of that
            ' type is closed.
            For Each ChildForm As Windows.Forms.Form In OwnerForm.MdiChildren
                If ChildForm.GetType Is TargetForm.GetType Then
                    ChildForm.Close()
                    Exit For
                End If
            Next
            ' A minimized owner is restored to Maximized, not to its earlier size.
            If OwnerForm.WindowState = Windows.Forms.FormWindowState.Minimized Then
                OwnerForm.WindowState = Windows.Forms.FormWindowState.Maximized
            End If
        Catch ex As Exception
            fnErrorReportQuariZa(True, "", "", "ConnectionString", "fnFormCloseMyself", ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' OwnerForme 밑에 열려있는 Form을 모두 Close
    ''' </summary>
    ''' <param name="OwnerForm"></param>
    ''' <remarks></remarks>
    Public Shared Sub fnFormCloseAll(ByVal OwnerForm As Windows.Forms.Form)
        Try
            ' MdiChildren returns a new array, so closing forms does not change the sequence being
            ' iterated.
            For Each ChildForm As Windows.Forms.Form In OwnerForm.MdiChildren
                ChildForm.Close()
            Next
        Catch ex As Exception
            fnErrorReportQuariZa(True, "", "", "ConnectionString", "fnFormCloseAll", ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' 화면 동일 Form을 추가하지 못하게 체크
    ''' </summary>
    ''' <param name="mdiForm"></param>
    ''' <param name="paramForm"></param>
    ''' <remarks></remarks>
    Public Shared Sub fnAddUniqueFormOut(ByVal mdiForm As Windows.Forms.Form, ByVal paramForm As Windows.Forms.Form)
        Dim blnChk As Boolean = False
        Try
            ' Owned forms are matched by type only. An existing match is shown again even if it
            ' was hidden, then activated, and the new paramForm is not used.
            For Each childForm As Windows.Forms.Form In mdiForm.OwnedForms
                If childForm.GetType() Is paramForm.GetType Then
                    blnChk = True
                    childForm.Show()
                    childForm.Activate()
                    Exit Sub
                End If
            Next
            'Owner 라는 단어는 "객체소유권" 지정이라는 뜻.
            '관계를 명확하게 설정하라.

            '자식 Form 에서 소유 Form.Hide 했을 때 자신도 Hide 됨.
            '자식 form 이 닫히면 소유 Form이 활성화됨.
            '소유 Form이 닫히면 자식도 닫힘.
            paramForm.Owner = mdiForm
            ' Owner is set before Show, so the owned form opens already tied to mdiForm.
            paramForm.Show()
        Catch ex As Exception
            fnErrorReportQuariZa("fnAddUniqueFormOut", ex)
        End Try
    End Sub

    ''' <summary>
    ''' TrgetForm를 Close 하고  OwnerForme를 활성화 시키기 (Form Move 버튼 사용시)
    ''' </summary>
    ''' <param name="TargetForm"></param>
    ''' <param name="OwnerForm"></param>
    ''' <remarks></remarks>
    Public Shared Sub fnFormCloseMyselfOut(ByVal TargetForm As Windows.Forms.Form, ByVal OwnerForm As Windows.Forms.Form)
        Try
            ' This follows fnFormCloseMyself but searches OwnedForms instead of MdiChildren.
            For Each ChildForm As Windows.Forms.Form In OwnerForm.OwnedForms
                If ChildForm.GetType Is TargetForm.GetType Then
                    ChildForm.Close()
                    Exit For
                End If
            Next
            If OwnerForm.WindowState = Windows.Forms.FormWindowState.Minimized Then
                OwnerForm.WindowState = Windows.Forms.FormWindowState.Maximized
            End If
        Catch ex As Exception
            fnErrorReportQuariZa("fnFormCloseMyselfOut", ex)
        End Try
    End Sub

#End Region

#Region "[MessageBox]"
    ''' <summary>
    ''' Completion and failure notices return True, question types return whether Yes was pressed,
    ''' and MsgEtcInformation or MsgEtcExclamation return False. A non-empty strAddMessage is added
    ''' after a blank line. strAddMessage must not be Nothing, because .Length is read on it.
    ''' </summary>
    Public Shared Function fnMessageBox(ByVal MsgType As MessageType, ByVal strAddMessage As String, ByVal strHeader As String) As Boolean
        Dim blnAnswer As Boolean = False
        Select Case MsgType
            Case MessageType.MsgCompliteDelete
                MsgBox("삭제를 완료 하였습니다." & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), MsgBoxStyle.Information, strHeader)
                blnAnswer = True
            Case MessageType.MsgCompliteInsert
                MsgBox("입력을 완료 하였습니다." & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), MsgBoxStyle.Information, strHeader)
                blnAnswer = True
            Case MessageType.MsgCompliteModify
                MsgBox("수정을 완료 하였습니다." & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), MsgBoxStyle.Information, strHeader)
                blnAnswer = True
            Case MessageType.MsgQuestionDelete
                ' Example: MsgQuestionDelete with strAddMessage "No. 12" shows the fixed warning,
                ' a blank line, then "No. 12", and returns True only for Yes.
                blnAnswer = (MsgBox("정말 삭제 하겠습니까?" & vbCrLf & "삭제된 정보는 복구가 불가능하니 신중히 선택하시기 바랍니다." & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), MsgBoxStyle.Question + MsgBoxStyle.YesNo, strHeader) = MsgBoxResult.Yes)
            Case MessageType.MsgQuestionModify
                blnAnswer = (MsgBox("수정 하겠습니까?" & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), MsgBoxStyle.Question + MsgBoxStyle.YesNo, strHeader) = MsgBoxResult.Yes)
            Case MessageType.MsgQuestionInsert
                blnAnswer = (MsgBox("저장 하겠습니까?" & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), MsgBoxStyle.Question + MsgBoxStyle.YesNo, strHeader) = MsgBoxResult.Yes)
            Case MessageType.MsgFailDelete
                MsgBox("삭제를 실패 하였습니다." & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), MsgBoxStyle.Information, strHeader)
                blnAnswer = True
            Case MessageType.MsgFailInsert
                MsgBox("입력을 실패 하였습니다." & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), MsgBoxStyle.Information, strHeader)
                blnAnswer = True
            Case MessageType.MsgFailModify
                MsgBox("수정을 실패 하였습니다." & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), MsgBoxStyle.Information, strHeader)
                blnAnswer = True
            Case MessageType.MsgClose
                blnAnswer = (MsgBox("종료 하시겠습니까?" & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), MsgBoxStyle.Question + MsgBoxStyle.YesNo, strHeader) = MsgBoxResult.Yes)
            Case MessageType.MsgEtcInformation
                ' The Etc types show strAddMessage alone with no fixed text, so an empty string
                ' gives an empty box.
                MsgBox(strAddMessage, MsgBoxStyle.Information, strHeader)
            Case MessageType.MsgEtcExclamation
                MsgBox(strAddMessage, MsgBoxStyle.Exclamation, strHeader)
            Case MessageType.MsgEtcQuestion
                blnAnswer = (MsgBox(strAddMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo, strHeader) = MsgBoxResult.Yes)
            Case MessageType.MsgZDemoError
                blnAnswer = (MsgBox("데모체험에서는 사용할 수 없는 기능입니다." & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), MsgBoxStyle.Information, strHeader) = MsgBoxResult.Yes)
        End Select
        Return blnAnswer
    End Function
#End Region

#Region "[MessageBox.vb]"

    ''' <summary>
    ''' 메세지창 보이기
    ''' </summary>
    ''' <param name="MessageType">MessageBox.vb에서 Control 가능</param>
    ''' <remarks></remarks>
    Public Shared Sub fnShowMsg(ByVal MessageType As MessageList)
        ' Message-type calls default to AutoClose 1, while the string overload below defaults to
        ' 2.
        fnShowMsg(MessageType, 1)
    End Sub

    ''' <summary>
    ''' 메세지창 보이기
    ''' </summary>
    ''' <param name="MessageType">MessageBox.vb에서 Control 가능</param>
    ''' <param name="AutoClose">자동종료는 1,수동종료는 2</param>
    ''' <remarks></remarks>
    Public Shared Sub fnShowMsg(ByVal MessageType As MessageList, ByVal AutoClose As Integer)
        ' The same MessageBox object is set up again on each call. AutoClose and MessageType are
        ' set before Update and Show so the window shows the new state.
        MessageBox.AutoClose = AutoClose
        MessageBox.MessageType = MessageType
        MessageBox.Update()
        MessageBox.Show()
    End Sub

    ''' <summary>
    ''' 메세지창 보이기
    ''' </summary>
    ''' <param name="Message">메세지창에 표시할 메세지(디버깅 용)</param>
    ''' <remarks></remarks>
    Public Shared Sub fnShowMsg(ByVal Message As String)
        fnShowMsg(Message, 2)
    End Sub

    ''' <summary>
    ''' 메세지창 보이기
    ''' </summary>
    ''' <param name="Message">메세지창에 표시할 메세지(디버깅 용)</param>
    ''' <param name="AutoClose">자동종료는 1,수동종료는 2</param>
    ''' <remarks></remarks>
    Public Shared Sub fnShowMsg(ByVal Message As String, ByVal AutoClose As Integer)
        MessageBox.AutoClose = AutoClose
        ' Free text uses the MsgElse type, and the text goes straight into txtMessage.
        MessageBox.MessageType = frmMessageBox.MessageList.MsgElse
        MessageBox.txtMessage.Text = Message
        MessageBox.Update()
        MessageBox.Show()
    End Sub

    ''' <summary>
    ''' 메세지창 숨기기
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub fnShowMsgHiddenMsg()
        ' Called from another thread (an error report from a background worker), the box is hidden on its own
        ' thread: Mono's X11 driver waits for ever when a window is hidden from a thread other than its own.
        If MessageBox.InvokeRequired Then
            ' BeginInvoke queues the Hide and returns at once, so the calling thread does not wait
            ' for the window to hide.
            MessageBox.BeginInvoke(New MethodInvoker(AddressOf MessageBox.Hide))
        Else
            MessageBox.Hide()
        End If
    End Sub
#End Region

#Region "[Image]"
#Region "File To DBImage"
    ''' <summary>
    ''' File을 Byte 로  바꾼 후 리턴한다
    ''' </summary>
    ''' <param name="strFilePath">File Path(D:\TEMP\ABC.PNG)</param>
    ''' <returns>Byte값을 리턴한다.</returns>
    ''' <remarks></remarks>
    Public Shared Function fnConvertFileToDBImage(ByVal strFilePath As String) As Byte()
        ' array(2048) holds 2049 bytes, so the file is copied in chunks of that size.
        Dim array(2048) As Byte
        Dim output As Byte() = Nothing
        Dim ms As New System.IO.MemoryStream()

        ' The file is opened for reading only and may stay open in other programs. This happens
        ' outside the Try, so an open failure is not wrapped.
        Dim fs As FileStream = System.IO.File.Open(strFilePath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        Dim size As Integer = 0

        Try

            Do
                ' Read returns 0 only at end of file. The last Write then copies nothing, and the
                ' loop ends.
                size = fs.Read(array, 0, array.Length)
                ms.Write(array, 0, size)
            Loop While (size <> 0)

            ' ToArray copies only the bytes written, so the result matches the file length
            ' whatever the buffer size.
            output = ms.ToArray()

        Catch ex As Exception
            Throw New Exception(ex.Message, ex)
        Finally

            ' Both streams are released in Finally, so the file handle is freed even when reading
            ' fails.
            fs.Close()
            ms.Close()
            ms.Dispose()
            fs.Dispose()

        End Try

        Return output

    End Function

    ''' <summary>
    ''' ByteImage를 File Path 에 기록한다.
    ''' </summary>
    ''' <param name="arrImage">DB에 저장되어 있는 Image ByteArray</param>
    ''' <param name="strFilePath">File Path(D:\TEMP\ABC.PNG)</param>
    ''' <remarks></remarks>
    Public Shared Sub fnConvertDBImageToFile(ByVal arrImage As Byte(), ByVal strFilePath As String)
        Dim array(2048) As Byte

        ' The MemoryStream reads the caller's array. FileMode.Create makes a new file or truncates
        ' an existing one, and this open sits outside the Try.
        Dim ms As New System.IO.MemoryStream(arrImage)

        Dim fs As FileStream = System.IO.File.Open(strFilePath, FileMode.Create)

        Dim size As Integer = 0

        Try

            Do
                size = ms.Read(array, 0, array.Length)
                fs.Write(array, 0, size)
            Loop While (size <> 0)

        Catch ex As Exception
            Throw New Exception(ex.Message, ex)
        Finally
            fs.Close()
            ms.Close()
            ms.Dispose()
            fs.Dispose()
        End Try

    End Sub
#End Region


#Region "Pic To DBImage"


    ''' <summary>
    ''' Image를 DBImage로 변환 한다  (사용하지 않아도됨) byte = fnConvertFileToDBImage  (name = 화일패스.어드레스)
    ''' </summary>
    ''' <param name="picItem">Control</param>
    ''' <returns>byte</returns>
    ''' <remarks></remarks>
    Public Shared Function fnConvertImageToDBByte(ByVal picItem As System.Drawing.Image) As Byte()
        ' The image is always re-encoded as JPEG, whatever its original format, so transparency is
        ' lost and the bytes differ from the source file.
        Try
            ' A Nothing image is turned into an exception here and not allowed to reach Save.
            If picItem Is Nothing Then Throw New Exception("Image Is Nothing")
            'Byte로 변환할 변수 구성

            Dim sTream As New System.IO.MemoryStream()

            '이미지를 스트림 변수에 넣음
            picItem.Save(sTream, Imaging.ImageFormat.Jpeg)

            '넣어진 스트림 변수를 바이트변수에 넣음
            Dim picIMage() As Byte = sTream.ToArray

            '스트림 변수를 닫는다.
            sTream.Close()

            Return picIMage
        Catch ex As Exception
            Throw New Exception(ex.Message, ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' 화일패스에 있는 이미지를 DBByteToImage로 변환 한다  (사용하지 않아도됨)
    ''' </summary>
    ''' <param name="arrImage"></param>
    ''' <returns>화일패스에 있는 이미지</returns>
    ''' <remarks> img_business_record.Image = fnConvertDBByteToImage(ds.Tables(0).Rows(0)("IMAGE_FIRM"))
    '''</remarks>
    Public Shared Function fnConvertDBByteToImage(ByVal arrImage As Byte()) As System.Drawing.Image
        Try
            Dim sTream As New System.IO.MemoryStream(arrImage)
            ' The stream is left open on purpose: an image made by Image.FromStream needs its
            ' stream to stay open for as long as the image lives.
            Return Image.FromStream(sTream)
        Catch ex As Exception
            Throw New Exception(ex.Message, ex)

        Finally

        End Try
    End Function
#End Region

#Region "Change ImageSize"
    ''' <summary>
    ''' 파일사이즈 변환 함수
    ''' </summary>
    ''' <param name="strFileNameFrom"></param>
    ''' <param name="strFileNameTo"></param>
    ''' <param name="blnRateTF"></param>
    ''' <param name="strDiv">A:크기기준, B:작은쪽기준,C:넓이,D:높이</param>
    ''' <param name="intToSizeOrWidth">사이즈</param>
    ''' <param name="intToHeight">높이</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function fnConvertImageSIze(ByVal strFileNameFrom As String, ByVal strFileNameTo As String, ByVal blnRateTF As Boolean, ByVal strDiv As String, ByVal intToSizeOrWidth As Integer, ByVal intToHeight As Integer) As String
        Dim fs As FileStream = Nothing
        Dim img As Image = Nothing
        Dim newImg As Image = Nothing
        Try
            ' With blnRateTF True, the image is scaled proportionally so that the side chosen by
            ' strDiv becomes intToSizeOrWidth. With it False, the exact width and height given are
            ' used.
            fs = New FileStream(strFileNameFrom, FileMode.Open, FileAccess.Read)
            img = Image.FromStream(fs)
            Dim imgWidth As Integer = img.Width
            Dim imgHeight As Integer = img.Height
            ' An unknown strDiv leaves intRate at 1, so both sides are multiplied by
            ' intToSizeOrWidth.
            Dim intRate As Integer = 1

            If blnRateTF = True Then
                Select Case strDiv
                    Case "A" 'Alles
                        If imgWidth > imgHeight Then
                            intRate = imgWidth
                        Else
                            intRate = imgHeight
                        End If
                    Case "B" 'Klein
                        If imgWidth < imgHeight Then
                            intRate = imgWidth
                        Else
                            intRate = imgHeight
                        End If
                    Case "C" 'Breite
                        intRate = imgWidth
                    Case "D" 'Höhe
                        intRate = imgHeight
                End Select
                ' "/" divides in floating point, and assigning to Integer rounds. Example: 800x600
                ' with "A" and size 200 gives intRate 800, so 200x150. 333x250 with size 100 gives
                ' 100 and 75.07, rounded to 75.
                imgWidth = (intToSizeOrWidth * imgWidth) / intRate
                imgHeight = (intToSizeOrWidth * imgHeight) / intRate
            Else
                ' intToHeight is used only on this path. The aspect ratio is not kept here.
                imgWidth = intToSizeOrWidth
                imgHeight = intToHeight
            End If

            ' GetThumbnailImage is given no abort callback. The new image is separate from img,
            ' and both are disposed in Finally.
            newImg = img.GetThumbnailImage(imgWidth, imgHeight, Nothing, Nothing)
            ' GetEncoderInfo returns Nothing when no JPEG encoder is registered.
            Dim ImgCodecInfo As Imaging.ImageCodecInfo = GetEncoderInfo(Imaging.ImageFormat.Jpeg)

            'color depth parameter 
            Dim myEncoderParameters As New Imaging.EncoderParameters()
            myEncoderParameters.Param(0) = New Imaging.EncoderParameter(Imaging.Encoder.ColorDepth, 8L)
            ' The file holds JPEG data whatever extension strFileNameTo has, and the ColorDepth
            ' parameter of 8 is passed to that encoder.
            newImg.Save(strFileNameTo, ImgCodecInfo, myEncoderParameters)

            Return strFileNameTo

        Catch ex As Exception
            Throw New Exception("fnGetExecProcSELECT Error:" & ex.Message, ex)
        Finally
            ' The images are disposed before the stream is closed, because img was decoded from fs
            ' and depends on it.
            If newImg IsNot Nothing Then newImg.Dispose()
            If img IsNot Nothing Then img.Dispose()
            If fs IsNot Nothing Then fs.Close()    ' fs.dispose   안됨.
        End Try
    End Function

    ''' <summary>
    ''' The installed encoders are searched one by one for one whose FormatID equals the format's
    ''' Guid. The first match is returned.
    ''' </summary>
    Private Shared Function GetEncoderInfo(ByVal format As Imaging.ImageFormat) As Imaging.ImageCodecInfo
        Dim j As Integer
        Dim encoders() As Imaging.ImageCodecInfo
        encoders = Imaging.ImageCodecInfo.GetImageEncoders()
        j = 0
        While j < encoders.Length
            If encoders(j).FormatID = format.Guid Then Return encoders(j)
            j += 1
        End While
        Return Nothing
    End Function
#End Region

#Region "File To ImageFile"
    ''' <summary>
    ''' 파일명을 전달하면 이미지 파일로 변환해서 리턴  (배경 흰색)
    ''' </summary>
    ''' <param name="strFileName">파일명</param>
    ''' <returns></returns>
    ''' <remarks>pt사이즈로 처리</remarks>
    Public Shared Function fnConvertFileToImage(ByVal strFileName As String) As Image
        ' A missing file returns Nothing rather than throwing.
        If System.IO.File.Exists(strFileName) = False Then Return Nothing
        ' Image.FromFile keeps the file locked until disposed. Drawing into a new Bitmap and
        ' disposing img at once lets the caller keep the picture without holding the file.
        Dim img As Image = Image.FromFile(strFileName)
        Dim bmp As New Bitmap(img.Width, img.Height)
        '새로 만든 비트맵 이미지 파일의 배경을 흰색으로 처리
        Dim g As Graphics = Graphics.FromImage(bmp)
        ' The white fill goes in first, so transparent areas of the source come out white in the
        ' returned bitmap.
        g.FillRectangle(Brushes.White, 0, 0, img.Width, img.Height)
        ' Width and height are given explicitly, so the drawing is done in pixels and the source's
        ' DPI does not rescale it.
        g.DrawImage(img, 0, 0, img.Width, img.Height)
        g.Dispose()
        img.Dispose()
        Return bmp
    End Function

#End Region

    Public Shared Function fnConvertUrlToImage(ByVal strUrl As String) As Image
        Dim returnPic As Image = Nothing
        Try
            ' The whole response is downloaded into memory. Any failure, whether network error,
            ' bad URL or data that is not an image, returns Nothing instead of throwing.
            Dim wcPic As New System.Net.WebClient
            Dim mStream As New System.IO.MemoryStream(wcPic.DownloadData(strUrl))
            Dim imgPhoto As Image = Image.FromStream(mStream)
            If Not imgPhoto Is Nothing Then
                returnPic = imgPhoto
            End If
        Catch ex As Exception
            returnPic = Nothing
        End Try
        Return returnPic
    End Function
#End Region

#Region "[etc]"
    ''' <summary>
    ''' Combobox의  code 값  리턴
    ''' </summary>
    ''' <param name="cboCombo">Combobox</param>
    ''' <param name="intCodeIndex">0:Code 값, 1:Name값</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function fnComboData(ByVal cboCombo As ComboBox, Optional ByVal intCodeIndex As Integer = 0) As Object
        ' DBNull.Value is returned when nothing is selected or the list is empty, so the result
        ' can go straight into a SqlParameter value. Or evaluates both conditions.
        If cboCombo.SelectedIndex < 0 Or cboCombo.Items.Count = 0 Then
            Return DBNull.Value
        Else
            ' The selected item is converted through MyCode.fnCtype and then indexed by
            ' intCodeIndex. The doc comment gives 0 for the code and 1 for the name.
            Return (MyCode.fnCtype(cboCombo.SelectedItem))(intCodeIndex)
        End If
    End Function

#End Region

End Class
