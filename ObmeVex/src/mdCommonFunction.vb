' Shared helpers for this program's forms. They cover stored-procedure calls on the two configured
' connection strings, and saving splitter positions and form options in user settings strings.
' They also resize images, insert subtotal and total rows into list and grid views, and expand
' keywords with synonyms. Order-deadline and balance checks and cart printing are here too. The
' member, store and price lookups pass VAR_COMPANY_KEY as @CompanyKey, keep the value from the
' last row that supplies one, and on an exception report through FUNC_REPORT and return their
' default. fnPrintCart builds an off-screen list, then has fnListViewSum insert group subtotals
' before printing, so that subroutine's insertion rules decide the printed layout.
Imports Quariza.DF
Imports Quariza.DF.MessageType
Imports System.Data.SqlClient
Module mdCommonFunction

#Region " DB 처리 "
    ''' <summary>
    ''' Short form for the common case: debug off and the admin flag on, against
    ''' ConnectionStringFood. Callers pass their form text or function name as strMeText.
    ''' </summary>
    Public Function fnGetExecProcSELECT(ByVal strMeText As String, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As DataTable
        Return fnGetExecProcSELECT(False, True, strMeText, strProc, pa)
    End Function
    ''' <summary>
    ''' Forwards the debug flag, procedure name and parameters to the library query with
    ''' ConnectionStringFood and returns the resulting DataTable for callers to read rows from.
    ''' </summary>
    Public Function fnGetExecProcSELECT(ByVal blnDedugTF As Boolean, ByVal blnAdminTF As Boolean, ByVal strMeText As String, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As DataTable
        Return Quariza.DF.fnGetExecProcSELECT(blnDedugTF, VARS_DBCONNECT.ConnectionStringFood(), strMeText, strProc, pa)
    End Function
    ''' <summary>
    ''' Same query path against ConnectionStringVitamin, with debug fixed to False rather than taken
    ''' from VAR_IS_DEBUG.
    ''' </summary>
    Public Function fnGetExecProcSELECTVitamin(ByVal strMeText As String, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As DataTable
        Return Quariza.DF.fnGetExecProcSELECT(False, VARS_DBCONNECT.ConnectionStringVitamin(), strMeText, strProc, pa)
    End Function
    ''' <summary>
    ''' Scalar calls take the shared VAR_IS_DEBUG flag; callers such as fnUserIdDuplicateCheck
    ''' convert the returned Object themselves.
    ''' </summary>
    Public Function fnGetExecProcScalar(ByVal strMeText As String, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As Object
        Return Quariza.DF.fnGetExecProcScalar(VAR_IS_DEBUG, VARS_DBCONNECT.ConnectionStringFood(), strMeText, strProc, pa)
    End Function
    ''' <summary>
    ''' Scalar query against ConnectionStringVitamin, otherwise the same as the overload above.
    ''' </summary>
    Public Function fnGetExecProcScalarVitamin(ByVal strMeText As String, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As Object
        Return Quariza.DF.fnGetExecProcScalar(VAR_IS_DEBUG, VARS_DBCONNECT.ConnectionStringVitamin(), strMeText, strProc, pa)
    End Function
    ''' <summary>
    ''' Overload that also carries an ArrayList of rows. It fills the flags from VAR_IS_DEBUG and
    ''' VAR_IS_ADMIN. Overload resolution picks it only when an ArrayList stands second, between
    ''' strMeText and the procedure name.
    ''' </summary>
    Public Function fnGetExecProcScalar(ByVal strMeText As String, ByVal aryDatarRow As ArrayList, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As Object
        Return fnGetExecProcScalar(VAR_IS_DEBUG, VAR_IS_ADMIN, strMeText, aryDatarRow, strProc, pa)
    End Function
    ''' <summary>
    ''' The library call receives aryDatarRow after strProc and before the parameters, an order that
    ''' differs from this wrapper's own parameter order.
    ''' </summary>
    Public Function fnGetExecProcScalar(ByVal blnDedugTF As Boolean, ByVal blnAdminTF As Boolean, ByVal strMeText As String, ByVal aryDatarRow As ArrayList, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As Object
        Return Quariza.DF.fnGetExecProcScalar(blnDedugTF, VARS_DBCONNECT.ConnectionStringFood(), strMeText, strProc, aryDatarRow, pa)
    End Function
    ''' <summary>
    ''' Two fnGetExecProcDataRow overloads share the name: this one takes its parameters as an
    ''' ArrayList, the next as a ParamArray of SqlParameter. Both use ConnectionStringFood and
    ''' VAR_IS_DEBUG.
    ''' </summary>
    Public Function fnGetExecProcDataRow(ByVal strMeText As String, ByVal strProc As String, ByVal pa As ArrayList) As DataRow
        Return Quariza.DF.fnGetExecProcDataRow(VAR_IS_DEBUG, VARS_DBCONNECT.ConnectionStringFood(), strMeText, strProc, pa)
    End Function
    Public Function fnGetExecProcDataRow(ByVal strMeText As String, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As DataRow
        Return Quariza.DF.fnGetExecProcDataRow(VAR_IS_DEBUG, VARS_DBCONNECT.ConnectionStringFood(), strMeText, strProc, pa)
    End Function
    ''' <summary>
    ''' Single-row lookup against ConnectionStringVitamin.
    ''' </summary>
    Public Function fnGetExecProcDataRowVtamin(ByVal strMeText As String, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As DataRow
        Return Quariza.DF.fnGetExecProcDataRow(VAR_IS_DEBUG, VARS_DBCONNECT.ConnectionStringVitamin(), strMeText, strProc, pa)
    End Function
#End Region

#Region " 화면관련 "
    ''' <summary>
    ''' Looks up a saved splitter position in SET_SplitPosition, a '|'-separated list of
    ''' 'FormName:SplitterName=position' entries written by fnSetSplitPosition. The splitter's
    ''' current SplitPosition is the default, so a missing key or an empty setting leaves the layout
    ''' unchanged.
    ''' </summary>
    Public Function fnGetSplitPosition(ByVal strMeName As String, ByVal Spliter As Splitter) As Integer
        fnGetSplitPosition = Spliter.SplitPosition
        Try
            Dim strSet As String() = My.Settings.SET_SplitPosition.Split("|")
            For Each strValue As String In strSet
                ' Pieces without '=' are skipped, including the empty piece after the trailing '|'
                ' that fnSetSplitPosition always writes.
                If strValue.Split("=").Length > 1 Then
                    If strValue.Split("=")(0) = strMeName & ":" & Spliter.Name Then
                        ' The stored text is converted to Integer on assignment. A non-numeric
                        ' value raises before the assignment happens, so the default stays and the
                        ' error is reported. Example: the entry 'frmA:spMain=240' read for form
                        ' frmA and splitter spMain returns 240.
                        fnGetSplitPosition = strValue.Split("=")(1)
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport("fnGetSplitPosition", ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Rewrites SET_SplitPosition in full. Every well-formed entry is copied back, the entry for
    ''' this form and splitter is replaced where it stood, and a new entry is appended when none
    ''' existed. Only the in-memory setting changes; this sub does not call My.Settings.Save. It has
    ''' no exception handling, so a failure reaches the caller.
    ''' </summary>
    Public Sub fnSetSplitPosition(ByVal strMeName As String, ByVal Spliter As Splitter)
        Dim strConfig As String = ""
        Dim blnAdd As Boolean = False
        Dim strSet As String() = My.Settings.SET_SplitPosition.Split("|")
        For Each strValue As String In strSet
            ' Pieces without '=' are dropped from the rewritten string, which also discards the
            ' empty piece after the old trailing '|'.
            If strValue.Split("=").Length > 1 Then
                If strValue.Split("=")(0) = strMeName & ":" & Spliter.Name Then
                    ' A hidden splitter is stored as 0, and fnGetSplitPosition will later hand
                    ' that 0 back as the position.
                    If Spliter.Visible Then
                        strConfig &= strMeName & ":" & Spliter.Name & "=" & Spliter.SplitPosition.ToString & "|"
                    Else
                        strConfig &= strMeName & ":" & Spliter.Name & "=" & 0 & "|"
                    End If
                    ' Marks the key as written so the append after the loop is skipped. If the old
                    ' string held the key twice, each copy is replaced.
                    blnAdd = True
                Else
                    strConfig &= strValue & "|"
                End If
            End If
        Next
        If blnAdd = False Then
            If Spliter.Visible Then
                strConfig &= strMeName & ":" & Spliter.Name & "=" & Spliter.SplitPosition.ToString & "|"
            Else
                strConfig &= strMeName & ":" & Spliter.Name & "=" & 0 & "|"
            End If
        End If
        My.Settings.SET_SplitPosition = strConfig
    End Sub

#End Region

#Region " 고객관련 "
    ''' <summary>
    ''' Loads one member row by company key and member index and wraps it in a Quariza.MyCode with
    ''' empty text. Returns Nothing when no row comes back or the call fails; with several rows the
    ''' last one wins.
    ''' </summary>
    Public Function fnGetMemberInfo(ByVal intMemberIdx As Integer) As Quariza.MyCode
        fnGetMemberInfo = Nothing
        Try
            Dim dtMember As DataTable = fnGetExecProcSELECT("fnGetMemberInfo", "USP_Member_SELECT_FOR_Modify", New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlParameter("@MemberIdx", intMemberIdx))
            If dtMember.Rows.Count > 0 Then
                For Each drRow As DataRow In dtMember.Rows
                    fnGetMemberInfo = New Quariza.MyCode("", drRow)
                Next
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport("fnGetMemberInfo", ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Runs the user-ID check procedure with strUserID and intUserIdx and returns its scalar as an
    ''' Integer. If the call or the conversion of its result fails, the error is reported and the 0
    ''' set below is returned.
    ''' </summary>
    Public Function fnUserIdDuplicateCheck(ByVal strUserID As String, ByVal intUserIdx As Integer) As Integer
        Dim intReturn As Integer
        intReturn = 0
        Try
            intReturn = fnGetExecProcScalar("ucUserRegInfo", "USP_User_SELECT_FOR_UserIDCheck", New SqlParameter("@UserIdx", intUserIdx), New SqlParameter("@UserId", strUserID))
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport("usUserInfo::fnUserIdDuplicateCheck", ex)
        Finally
        End Try
        Return intReturn
    End Function

    ''' <summary>
    ''' Resizes an image file so its longer side becomes intToSize pixels, keeps the aspect ratio,
    ''' and saves the result as JPEG to strFileNameTo. Returns True once saved. Any failure is
    ''' wrapped and rethrown rather than reported, after the Finally block has disposed both images
    ''' and closed the stream.
    ''' </summary>
    Public Function fnConvertImageSIze(ByVal strFileNameFrom As String, ByVal strFileNameTo As String, ByVal intToSize As Integer) As Boolean
        Dim blnReturn As Boolean = False
        Dim fsImage As System.IO.FileStream = Nothing
        Dim Image As Image = Nothing
        Dim newImage As Image = Nothing
        Try
            '파일 스트림 생성
            fsImage = New System.IO.FileStream(strFileNameFrom, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            '이미지 생성
            Image = System.Drawing.Image.FromStream(fsImage)
            '생성된 이미지의 너비, 높이 구하기
            Dim intNowWidth As Integer = Image.Width
            Dim intNowHeigth As Integer = Image.Height
            ' intRetio holds the longer side, so that side scales to exactly intToSize and the
            ' other side proportionally. Example: 800x600 at intToSize 200 gives 200 x
            ' CInt(200*600/800) = 200x150; 600x800 gives 150x200.
            Dim intRetio As Integer = 1
            If intNowWidth > intNowHeigth Then
                intRetio = intNowWidth
            Else
                intRetio = intNowHeigth
            End If
            '이미지 너비, 높이 계산
            intNowWidth = CInt(intToSize * intNowWidth / intRetio)
            intNowHeigth = CInt(intToSize * intNowHeigth / intRetio)
            '이미지 생성
            newImage = Image.GetThumbnailImage(intNowWidth, intNowHeigth, Nothing, New IntPtr)
            '이미지 포맷 설정
            Dim myImageCodecInfo As System.Drawing.Imaging.ImageCodecInfo
            ' GetEncoderInfo returns Nothing when no installed encoder matches the JPEG format.
            myImageCodecInfo = GetEncoderInfo(System.Drawing.Imaging.ImageFormat.Jpeg)
            '파라매타 생성
            Dim myEncoder As System.Drawing.Imaging.Encoder
            myEncoder = System.Drawing.Imaging.Encoder.ColorDepth
            ' The parameterless EncoderParameters constructor allocates exactly one slot, which
            ' Param(0) fills below.
            Dim myEncoderParameters As New System.Drawing.Imaging.EncoderParameters()
            '품질 설정(파라메타 설정)
            Dim myEncoderParameter As New System.Drawing.Imaging.EncoderParameter(myEncoder, 8L)
            myEncoderParameters.Param(0) = myEncoderParameter
            '지정된 포맷, 파라매타로 저장
            newImage.Save(strFileNameTo, myImageCodecInfo, myEncoderParameters)
            ' Reached only after Save returns; every earlier failure jumps to the Catch, leaving
            ' blnReturn False, and the rethrow means False is never actually returned.
            blnReturn = True
        Catch ex As Exception
            Throw New Exception("fnGetExecProcSELECT Error:" + ex.Message, ex)
        Finally
            ' Disposal runs whether or not the save succeeded. The Nothing checks cover failures
            ' that happen before each object is created.
            If newImage IsNot Nothing Then newImage.Dispose()
            If Image IsNot Nothing Then Image.Dispose()
            '파일 스트림 닫기
            If fsImage IsNot Nothing Then fsImage.Close()
        End Try
        Return blnReturn
    End Function
    ''' <summary>
    ''' Returns the resized Image instead of saving it, using the same longer-side rule as the file
    ''' overload. The caller owns the returned Image and must dispose it. Errors are wrapped and
    ''' rethrown.
    ''' </summary>
    Public Function fnConvertImageSIze(ByVal strFileNameFrom As String, ByVal intToSize As Integer) As Image
        fnConvertImageSIze = Nothing
        Try
            '파일 스트림 생성
            Dim fsImage As New System.IO.FileStream(strFileNameFrom, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            '이미지 생성
            Dim Image As Image = System.Drawing.Image.FromStream(fsImage)
            '생성된 이미지의 너비, 높이 구하기
            Dim intNowWidth As Integer = Image.Width
            Dim intNowHeigth As Integer = Image.Height
            Dim intRetio As Integer = 1
            '파일 스트림 닫기
            fsImage.Close()
            ' Same ratio choice as above: for a portrait 400x900 at 300, intRetio is 900 and the
            ' result is CInt(300*400/900) = 133 by 300.
            If intNowWidth > intNowHeigth Then
                intRetio = intNowWidth
            Else
                intRetio = intNowHeigth
            End If
            '이미지 너비, 높이 계산
            intNowWidth = CInt(intToSize * intNowWidth / intRetio)
            intNowHeigth = CInt(intToSize * intNowHeigth / intRetio)
            '이미지 생성
            Dim newImage As Image = Image.GetThumbnailImage(intNowWidth, intNowHeigth, Nothing, New IntPtr)
            '이미지 포맷 설정
            Dim myImageCodecInfo As System.Drawing.Imaging.ImageCodecInfo
            myImageCodecInfo = GetEncoderInfo(System.Drawing.Imaging.ImageFormat.Jpeg)
            '파라매타 생성
            Dim myEncoder As System.Drawing.Imaging.Encoder
            myEncoder = System.Drawing.Imaging.Encoder.ColorDepth
            Dim myEncoderParameters As New System.Drawing.Imaging.EncoderParameters()
            '품질 설정(파라메타 설정)
            Dim myEncoderParameter As New System.Drawing.Imaging.EncoderParameter(myEncoder, 8L)
            myEncoderParameters.Param(0) = myEncoderParameter
            fnConvertImageSIze = newImage
        Catch ex As Exception
            Throw New Exception("fnGetExecProcSELECT Error:" + ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Resizes an Image already in memory. The Image passed in strFileNameFrom is only read and not
    ''' disposed, so it stays with the caller, who also owns the returned thumbnail.
    ''' </summary>
    Public Function fnConvertImageSIze(ByVal strFileNameFrom As Image, ByVal intToSize As Integer) As Image
        fnConvertImageSIze = Nothing
        Try
            '이미지 생성
            Dim Image As Image = strFileNameFrom
            '생성된 이미지의 너비, 높이 구하기
            Dim intNowWidth As Integer = Image.Width
            Dim intNowHeigth As Integer = Image.Height
            Dim intRetio As Integer = 1
            ' A square takes the Else branch because the width is not greater. Example: 300x300 at
            ' 120 gives intRetio 300 and a 120x120 result.
            If intNowWidth > intNowHeigth Then
                intRetio = intNowWidth
            Else
                intRetio = intNowHeigth
            End If
            '이미지 너비, 높이 계산
            intNowWidth = CInt(intToSize * intNowWidth / intRetio)
            intNowHeigth = CInt(intToSize * intNowHeigth / intRetio)
            '이미지 생성
            Dim newImage As Image = Image.GetThumbnailImage(intNowWidth, intNowHeigth, Nothing, New IntPtr)
            '이미지 포맷 설정
            Dim myImageCodecInfo As System.Drawing.Imaging.ImageCodecInfo
            myImageCodecInfo = GetEncoderInfo(System.Drawing.Imaging.ImageFormat.Jpeg)
            '파라매타 생성
            Dim myEncoder As System.Drawing.Imaging.Encoder
            myEncoder = System.Drawing.Imaging.Encoder.ColorDepth
            Dim myEncoderParameters As New System.Drawing.Imaging.EncoderParameters()
            '품질 설정(파라메타 설정)
            Dim myEncoderParameter As New System.Drawing.Imaging.EncoderParameter(myEncoder, 8L)
            myEncoderParameters.Param(0) = myEncoderParameter
            ' The thumbnail built above is the result; the encoder objects prepared after it are
            ' not passed to anything here.
            fnConvertImageSIze = newImage
        Catch ex As Exception
            Throw New Exception("fnGetExecProcSELECT Error:" + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Linear search of the installed GDI+ encoders for the one whose FormatID equals the format's
    ''' Guid; returns Nothing when none matches.
    ''' </summary>
    Private Function GetEncoderInfo(ByVal format As System.Drawing.Imaging.ImageFormat) As System.Drawing.Imaging.ImageCodecInfo
        Dim myImageCodecInfo2() As System.Drawing.Imaging.ImageCodecInfo
        myImageCodecInfo2 = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
        Dim j As Integer = 0
        While j < myImageCodecInfo2.Length
            If myImageCodecInfo2(j).FormatID = format.Guid Then
                Return myImageCodecInfo2(j)
            End If
            j += 1
        End While
        Return Nothing
    End Function

#End Region

#Region " 중복로그인 체크 관련 "
    ''' <summary>
    ''' Always returns False; no check is performed.
    ''' </summary>
    Public Function fnDuplicateLoginCheck() As Boolean
        Return False
    End Function
#End Region

#Region " Listview 관련 "
    ''' <summary>
    ''' Inserts a subtotal row after each run of consecutive items that share the text in column
    ''' intBaseIndex, then appends a grand-total row. Items must already be sorted by that column,
    ''' because a key that reappears after another key starts a new group. Sums come from the
    ''' intSumIndex columns through fnFormatInteger. When not -1, intCountIndex receives each
    ''' group's row count with the count suffix. intTitleIndex receives the label, with '[*]' in
    ''' strSum1 replaced by the group key. A negative intBaseIndex adds only the total row.
    ''' </summary>
    Public Sub fnListViewSum(ByVal lvList As Quariza.VistaList, ByVal intBaseIndex As Integer, ByVal intTitleIndex As Integer, ByVal intSumIndex() As Integer, Optional ByVal strSum1 As String = "합계", Optional ByVal strSum2 As String = "누계", Optional ByVal intCountIndex As Integer = -1)
        Dim aryList As New ArrayList
        Dim liItem As ListViewItem
        Dim dblSum(intSumIndex.Length) As Double
        Dim intRowCount As Integer = 0
        Dim intRowCountTotal As Integer = 0
        Dim intAddCount As Integer = 0
        ' The sentinel 'strKey' means no group has begun yet; the first item replaces it with its
        ' own key.
        Dim strBaseText As String = "strKey"
        Dim strTag As String = ""
        Dim clBack1 As System.Drawing.Color = Color.WhiteSmoke
        Dim clBack2 As System.Drawing.Color = Color.LightYellow
        Dim clFont1 As System.Drawing.Color = Color.DodgerBlue
        Dim clFont2 As System.Drawing.Color = Color.DodgerBlue
        Try
            intRowCount = 0
            intRowCountTotal = 0
            ' An empty list gets neither subtotals nor a total row.
            If lvList.Items.Count = 0 Then Exit Sub
            For intSumInx As Integer = 0 To intSumIndex.Length - 1
                dblSum(intSumInx) = 0
            Next
            If intBaseIndex >= 0 Then
                For Each liItemS As ListViewItem In lvList.Items
                    ' The item joins the running group if it has the same key or is the very first
                    ' item. Otherwise the Else branch closes the group and starts a new one with
                    ' this item.
                    If strBaseText = liItemS.SubItems(intBaseIndex).Text Or strBaseText = "strKey" Then
                        If strBaseText = "strKey" Then
                            strBaseText = liItemS.SubItems(intBaseIndex).Text
                            ' The tag text is captured only from the first item, so every subtotal
                            ' row carries that same string. A first item with no Tag raises here,
                            ' and the call ends in the error report before anything is inserted.
                            strTag = liItemS.Tag.ToString
                        End If
                        For intSumInx As Integer = 0 To intSumIndex.Length - 1
                            dblSum(intSumInx) += fnFormatInteger(liItemS.SubItems(intSumIndex(intSumInx)).Text)
                        Next
                        intRowCount += 1
                        intRowCountTotal += 1
                    Else
                        ' Closing a group: the subtotal item gets one empty subitem per column so
                        ' that the index writes below stay in range.
                        liItem = New ListViewItem("")
                        liItem.Tag = strTag
                        liItem.BackColor = clBack1
                        liItem.ForeColor = clFont1
                        For intR As Integer = 1 To lvList.Columns.Count - 1
                            liItem.SubItems.Add("")
                        Next
                        ' Select Case writes the label and the count only at their matching
                        ' columns. If intTitleIndex equals intCountIndex, the first Case wins and
                        ' the count is not written; the default -1 never matches.
                        For intR As Integer = 0 To lvList.Columns.Count - 1
                            Select Case intR
                                Case intTitleIndex
                                    liItem.SubItems(intTitleIndex).Text = "  [" & strSum1.Replace("[*]", strBaseText) & "]"
                                Case intCountIndex
                                    liItem.SubItems(intCountIndex).Text = fnFormatComma(intRowCount, 2, False, True) & "건"
                            End Select
                        Next
                        For intSumInx As Integer = 0 To intSumIndex.Length - 1
                            liItem.SubItems(intSumIndex(intSumInx)).Text = fnFormatComma(dblSum(intSumInx), 2, False, True)
                        Next
                        ' The subtotal is queued with its key instead of being inserted now, so
                        ' the scan over lvList.Items sees only the original items.
                        aryList.Add(New Quariza.MyCode(strBaseText, liItem))
                        intRowCount = 0
                        For intSumInx As Integer = 0 To intSumIndex.Length - 1
                            dblSum(intSumInx) = 0
                        Next
                        ' The current item opens the new group and is counted in it immediately.
                        strBaseText = liItemS.SubItems(intBaseIndex).Text
                        For intSumInx As Integer = 0 To intSumIndex.Length - 1
                            dblSum(intSumInx) += fnFormatInteger(liItemS.SubItems(intSumIndex(intSumInx)).Text)
                        Next
                        intRowCount += 1
                        intRowCountTotal += 1
                    End If
                Next
                ' After the loop the last group is still open. It is closed the same way, unless
                ' no item ever replaced the sentinel.
                If strBaseText <> "strKey" Then
                    liItem = New ListViewItem("")
                    liItem.Tag = strTag
                    liItem.BackColor = clBack1
                    liItem.ForeColor = clFont1
                    For intR As Integer = 1 To lvList.Columns.Count - 1
                        liItem.SubItems.Add("")
                    Next
                    For intR As Integer = 0 To lvList.Columns.Count - 1
                        Select Case intR
                            Case intTitleIndex
                                liItem.SubItems(intTitleIndex).Text = "  [" & strSum1.Replace("[*]", strBaseText) & "]"
                            Case intCountIndex
                                liItem.SubItems(intCountIndex).Text = fnFormatComma(intRowCount, 2, False, True) & "건"
                        End Select
                    Next
                    For intSumInx As Integer = 0 To intSumIndex.Length - 1
                        liItem.SubItems(intSumIndex(intSumInx)).Text = fnFormatComma(dblSum(intSumInx), 2, False, True)
                    Next
                    aryList.Add(New Quariza.MyCode(strBaseText, liItem))
                End If
                'add row
                strBaseText = ""
                intAddCount = 0
                ' Each queued subtotal goes in just before the first item, from intAddCount on,
                ' whose key differs from its own, which is right after its group. Example with
                ' keys A,A,B: A's subtotal is inserted at index 2, giving A,A,[A],B, and
                ' intAddCount becomes 3. The scan from index 3 then finds only B, which matches
                ' B's subtotal, so nothing is inserted for B here.
                For Each clCode As Quariza.MyCode In aryList
                    For intR As Integer = intAddCount To lvList.Items.Count - 1
                        If clCode.fnText <> lvList.Items(intR).SubItems(intBaseIndex).Text Then
                            lvList.Items.Insert(intR, clCode.fnCode(0))
                            intAddCount = intR + 1
                            Exit For
                        End If
                    Next
                Next
                ' The last group has no later item to stand before, so its subtotal is appended
                ' here; in the A,A,B example this puts B's subtotal after B.
                If aryList.Count > 0 Then lvList.Items.Add(aryList(aryList.Count - 1).fnCode(0))
                'Total
                For intSumInx As Integer = 0 To intSumIndex.Length - 1
                    dblSum(intSumInx) = 0
                Next
                ' The grand total re-adds the subtotal cells rather than the items, so it sums the
                ' figures after their round trip through fnFormatComma and fnFormatInteger.
                For Each clCode As Quariza.MyCode In aryList
                    liItem = clCode.fnCode(0)
                    For intSumInx As Integer = 0 To intSumIndex.Length - 1
                        dblSum(intSumInx) += fnFormatInteger(liItem.SubItems(intSumIndex(intSumInx)).Text)
                    Next
                    liItem = Nothing
                Next
            Else
                ' With no grouping column, every item is counted and summed directly.
                For Each liItemS As ListViewItem In lvList.Items
                    intRowCountTotal += 1
                    For intSumInx As Integer = 0 To intSumIndex.Length - 1
                        dblSum(intSumInx) += fnFormatInteger(liItemS.SubItems(intSumIndex(intSumInx)).Text)
                    Next
                Next
            End If
            ' The total row uses the second colour pair and a fixed bold 9-point font; its Tag is
            ' an empty string, unlike the subtotal rows.
            liItem = New ListViewItem("")
            liItem.Tag = ""
            liItem.BackColor = clBack2
            liItem.ForeColor = clFont2
            liItem.Font = New Font("굴림", 9, FontStyle.Bold)
            For intR As Integer = 1 To lvList.Columns.Count - 1
                liItem.SubItems.Add("")
            Next
            For intR As Integer = 0 To lvList.Columns.Count - 1
                Select Case intR
                    Case intTitleIndex
                        ' strSum2 is used as given, with no '[*]' replacement.
                        liItem.SubItems(intTitleIndex).Text = "  [" & strSum2 & "]"
                    Case intCountIndex
                        liItem.SubItems(intCountIndex).Text = fnFormatComma(intRowCountTotal, 2, False, True) & "건"
                End Select
            Next
            For intSumInx As Integer = 0 To intSumIndex.Length - 1
                liItem.SubItems(intSumIndex(intSumInx)).Text = fnFormatComma(dblSum(intSumInx), 2, False, True)
            Next
            ' The total row is appended last, after the final group's subtotal.
            lvList.Items.Add(liItem)
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport("fnListViewSum", ex)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Adds day subtotal rows, month subtotal rows and a grand-total row to lvList. Month rows
    ''' appear only when strDateName is given and the items span more than one month. An item's date
    ''' comes from the named code in its MyCode tag, formatted yyyy-MM-dd, or from the text of
    ''' column intDateIndex when strDateName is empty. Items must be sorted by that date. Day rows
    ''' are tagged with MyCode(date) so the month pass can read their date back.
    ''' </summary>
    Public Sub fnListViewSumDate(ByVal lvList As Quariza.VistaList, ByVal intDateIndex As Integer, ByVal strDateName As String, ByVal intTitleIndex As Integer, ByVal intSumIndex() As Integer, Optional ByVal intCountIndex As Integer = -1)
        Dim aryList As New ArrayList
        Dim aryListMonth As New ArrayList
        Dim liItem As ListViewItem
        Dim dblSum(intSumIndex.Length) As Double
        Dim intRowCount As Integer = 0
        Dim intRowCountTotal As Integer = 0
        Dim intAddCount As Integer = 0
        Dim strDate As String = ""
        Dim strDateText As String = ""
        Dim clBack1 As System.Drawing.Color = Color.GhostWhite
        Dim clBack2 As System.Drawing.Color = Color.LightGray
        Dim clBack3 As System.Drawing.Color = Color.GhostWhite
        Dim clFont1 As System.Drawing.Color = Color.Black
        Dim clFont2 As System.Drawing.Color = Color.Black
        Dim clFont3 As System.Drawing.Color = Color.DodgerBlue
        Try
            ' An empty list exits before any row is built.
            If lvList.Items.Count = 0 Then Exit Sub
            intRowCount = 0
            intRowCountTotal = 0
            For intSumInx As Integer = 0 To intSumIndex.Length - 1
                dblSum(intSumInx) = 0
            Next
            For Each liItemS As ListViewItem In lvList.Items
                If strDateName.Length > 0 Then
                    ' CDate requires the tagged value to convert to a date. If it does not, the
                    ' call ends in the error report before anything is inserted.
                    strDateText = CDate(Quariza.MyCode.fnCtype(liItemS.Tag).fnCode(strDateName)).ToString("yyyy-MM-dd")
                Else
                    strDateText = liItemS.SubItems(intDateIndex).Text
                End If
                ' An item with the running date, or the first item, adds to the day's sums; any
                ' other date closes the day and starts a new one.
                If strDate = strDateText Or strDate.Length = 0 Then
                    If strDate.Length = 0 Then strDate = strDateText
                    For intSumInx As Integer = 0 To intSumIndex.Length - 1
                        dblSum(intSumInx) += fnFormatInteger(liItemS.SubItems(intSumIndex(intSumInx)).Text)
                    Next
                    intRowCount += 1
                    intRowCountTotal += 1
                Else
                    liItem = New ListViewItem("")
                    ' The tag holds the day's yyyy-MM-dd text, which the month pass below cuts to
                    ' its first seven characters.
                    liItem.Tag = New Quariza.MyCode(strDate)
                    liItem.BackColor = clBack1
                    liItem.ForeColor = clFont1
                    ' Day rows use the list's own font family and size in bold, unlike
                    ' fnListViewSum's fixed font.
                    liItem.Font = New Font(lvList.Font.FontFamily, lvList.Font.Size, FontStyle.Bold)
                    For intR As Integer = 1 To lvList.Columns.Count - 1
                        liItem.SubItems.Add("")
                    Next
                    For intR As Integer = 0 To lvList.Columns.Count - 1
                        Select Case intR
                            Case intTitleIndex
                                liItem.SubItems(intTitleIndex).Text = "  [일계]"
                            Case intCountIndex
                                liItem.SubItems(intCountIndex).Text = fnFormatComma(intRowCount, 2, False, True) & "건"
                        End Select
                    Next
                    For intSumInx As Integer = 0 To intSumIndex.Length - 1
                        liItem.SubItems(intSumIndex(intSumInx)).Text = fnFormatComma(dblSum(intSumInx), 2, False, True)
                    Next
                    ' Queued as MyCode(date, rowCount, item); later code reads fnCode(0) as the
                    ' row count and fnCode(1) as the subtotal item.
                    aryList.Add(New Quariza.MyCode(strDate, intRowCount, liItem))
                    intRowCount = 0
                    For intSumInx As Integer = 0 To intSumIndex.Length - 1
                        dblSum(intSumInx) = 0
                    Next
                    ' The current item opens the new day and is counted in it immediately.
                    strDate = strDateText
                    For intSumInx As Integer = 0 To intSumIndex.Length - 1
                        dblSum(intSumInx) += fnFormatInteger(liItemS.SubItems(intSumIndex(intSumInx)).Text)
                    Next
                    intRowCount += 1
                    intRowCountTotal += 1
                End If
            Next
            'Add Item
            If strDate.Length > 0 Then
                liItem = New ListViewItem("")
                liItem.Tag = New Quariza.MyCode(strDate)
                liItem.BackColor = clBack1
                liItem.ForeColor = clFont1
                liItem.Font = New Font(lvList.Font.FontFamily, lvList.Font.Size, FontStyle.Bold)
                For intR As Integer = 1 To lvList.Columns.Count - 1
                    liItem.SubItems.Add("")
                Next
                For intR As Integer = 0 To lvList.Columns.Count - 1
                    Select Case intR
                        Case intTitleIndex
                            liItem.SubItems(intTitleIndex).Text = "  [일계]"
                        Case intCountIndex
                            liItem.SubItems(intCountIndex).Text = fnFormatComma(intRowCount, 2, False, True) & "건"
                    End Select
                Next
                For intSumInx As Integer = 0 To intSumIndex.Length - 1
                    liItem.SubItems(intSumIndex(intSumInx)).Text = fnFormatComma(dblSum(intSumInx), 2, False, True)
                Next
                aryList.Add(New Quariza.MyCode(strDate, intRowCount, liItem))
            End If
            'AddRow
            strDate = ""
            intAddCount = 0
            ' Each queued day row goes in before the first item, from intAddCount on, whose date
            ' differs. Dates are read the same way as in the first pass, and the scan starts after
            ' the last inserted subtotal.
            For Each clCode As Quariza.MyCode In aryList
                For intR As Integer = intAddCount To lvList.Items.Count - 1
                    If strDateName.Length > 0 Then
                        strDateText = CDate(Quariza.MyCode.fnCtype(lvList.Items(intR).Tag).fnCode(strDateName)).ToString("yyyy-MM-dd")
                    Else
                        strDateText = lvList.Items(intR).SubItems(intDateIndex).Text
                    End If
                    ' The first differing date marks the end of that day's run; intAddCount moves
                    ' past the inserted row so the next day's search starts there.
                    If clCode.fnText <> strDateText Then
                        lvList.Items.Insert(intR, clCode.fnCode(1))
                        intAddCount = intR + 1
                        Exit For
                    End If
                Next
            Next
            If aryList.Count > 0 Then
                ' The last day has no later row to insert before, so it is appended here. Its
                ' amounts also reach the month and grand totals, which are read from aryList.
                If CType(aryList(aryList.Count - 1), Quariza.MyCode).fnCode(0) > 0 Then lvList.Items.Add(aryList(aryList.Count - 1).fnCode(1))
            End If
            'Sum Month
            If strDateName.Length > 0 Then
                ' The month pass runs only when strDateName is set. It walks the queued day
                ' subtotals rather than the items and groups them by the first seven characters
                ' (yyyy-MM) of each day key.
                strDate = ""
                intRowCount = 0
                For intSumInx As Integer = 0 To intSumIndex.Length - 1
                    dblSum(intSumInx) = 0
                Next
                For Each clCode As Quariza.MyCode In aryList
                    ' Day keys are yyyy-MM-dd here because the tag dates were formatted that way
                    ' in the first pass, so Substring(0, 7) yields the month.
                    strDateText = clCode.fnText.Substring(0, 7)
                    If strDate = strDateText Or strDate.Length = 0 Then
                        If strDate.Length = 0 Then strDate = strDateText
                        For intSumInx As Integer = 0 To intSumIndex.Length - 1
                            dblSum(intSumInx) += fnFormatInteger(CType(clCode.fnCode(1), ListViewItem).SubItems(intSumIndex(intSumInx)).Text)
                        Next
                        If intCountIndex >= 0 Then
                            ' The month count is rebuilt by stripping the count suffix from each
                            ' day row's count text and parsing it, so it agrees with the day rows
                            ' shown.
                            intRowCount += fnFormatInteger(CType(clCode.fnCode(1), ListViewItem).SubItems(intCountIndex).Text.Replace("건", ""))
                        End If
                    Else
                        liItem = New ListViewItem("")
                        liItem.Tag = New Quariza.MyCode(strDate)
                        liItem.BackColor = clBack2
                        liItem.ForeColor = clFont2
                        liItem.Font = New Font(lvList.Font.FontFamily, lvList.Font.Size, FontStyle.Bold)
                        For intR As Integer = 1 To lvList.Columns.Count - 1
                            liItem.SubItems.Add("")
                        Next
                        For intR As Integer = 0 To lvList.Columns.Count - 1
                            Select Case intR
                                Case intTitleIndex
                                    liItem.SubItems(intTitleIndex).Text = "  [월계]"
                                Case intCountIndex
                                    liItem.SubItems(intCountIndex).Text = fnFormatComma(intRowCount, 2, False, True) & "건"
                            End Select
                        Next
                        For intSumInx As Integer = 0 To intSumIndex.Length - 1
                            liItem.SubItems(intSumIndex(intSumInx)).Text = fnFormatComma(dblSum(intSumInx), 2, False, True)
                        Next
                        ' Month rows are queued as MyCode(month, item); fnCode(0) is the item in
                        ' the insertion loop below.
                        aryListMonth.Add(New Quariza.MyCode(strDate, liItem))
                        intRowCount = 0
                        For intSumInx As Integer = 0 To intSumIndex.Length - 1
                            dblSum(intSumInx) = 0
                        Next
                        strDate = strDateText
                        For intSumInx As Integer = 0 To intSumIndex.Length - 1
                            dblSum(intSumInx) += fnFormatInteger(CType(clCode.fnCode(1), ListViewItem).SubItems(intSumIndex(intSumInx)).Text)
                        Next
                        If intCountIndex >= 0 Then
                            intRowCount += fnFormatInteger(CType(clCode.fnCode(1), ListViewItem).SubItems(intCountIndex).Text.Replace("건", ""))
                        End If
                    End If
                Next
                'Add Item
                If strDate.Length > 0 Then
                    liItem = New ListViewItem("")
                    liItem.Tag = New Quariza.MyCode(strDate)
                    liItem.BackColor = clBack2
                    liItem.ForeColor = clFont2
                    liItem.Font = New Font(lvList.Font.FontFamily, lvList.Font.Size, FontStyle.Bold)
                    For intR As Integer = 1 To lvList.Columns.Count - 1
                        liItem.SubItems.Add("")
                    Next
                    For intR As Integer = 0 To lvList.Columns.Count - 1
                        Select Case intR
                            Case intTitleIndex
                                liItem.SubItems(intTitleIndex).Text = "  [월계]"
                            Case intCountIndex
                                liItem.SubItems(intCountIndex).Text = fnFormatComma(intRowCount, 2, False, True) & "건"
                        End Select
                    Next
                    For intSumInx As Integer = 0 To intSumIndex.Length - 1
                        liItem.SubItems(intSumIndex(intSumInx)).Text = fnFormatComma(dblSum(intSumInx), 2, False, True)
                    Next
                    aryListMonth.Add(New Quariza.MyCode(strDate, liItem))
                End If
                'AddRow
                strDate = ""
                intAddCount = 0
                ' Month rows are inserted only when there are at least two months. A single month
                ' gets no month row, since its figures would repeat the grand total.
                If aryListMonth.Count > 1 Then
                    For Each clCode As Quariza.MyCode In aryListMonth
                        For intR As Integer = intAddCount To lvList.Items.Count - 1
                            ' Rows whose tag holds the strDateName code take their month from that
                            ' date. Others fall back to the first seven characters of the tag
                            ' text, which for the day subtotals built above is their yyyy-MM. Each
                            ' month row goes before the first row, from intAddCount on, of a
                            ' different month.
                            If Quariza.MyCode.fnCtype(lvList.Items(intR).Tag).fnCodeExists(strDateName) Then
                                strDateText = CDate(Quariza.MyCode.fnCtype(lvList.Items(intR).Tag).fnCode(strDateName)).ToString("yyyy-MM")
                            Else
                                strDateText = Quariza.MyCode.fnCtype(lvList.Items(intR).Tag).fnText.Substring(0, 7)
                            End If
                            If clCode.fnText <> strDateText Then
                                lvList.Items.Insert(intR, clCode.fnCode(0))
                                intAddCount = intR + 1
                                Exit For
                            End If
                        Next
                    Next
                    ' The last month's row is appended after everything, following the last day's
                    ' subtotal.
                    lvList.Items.Add(aryListMonth(aryListMonth.Count - 1).fnCode(0))
                End If
            End If
            'TotalPrice
            For intSumInx As Integer = 0 To intSumIndex.Length - 1
                dblSum(intSumInx) = 0
            Next
            ' The grand total sums the day subtotal rows, so it includes the last day. The count
            ' column uses the number of source rows.
            For Each clCode As Quariza.MyCode In aryList
                ' fnCode(1) is the day subtotal item queued earlier; its cells already hold the
                ' day sums as formatted text.
                liItem = clCode.fnCode(1)
                For intSumInx As Integer = 0 To intSumIndex.Length - 1
                    dblSum(intSumInx) += fnFormatInteger(liItem.SubItems(intSumIndex(intSumInx)).Text)
                Next
                liItem = Nothing
            Next
            ' The grand-total row uses the third colour pair; its count column shows
            ' intRowCountTotal, the number of source items.
            liItem = New ListViewItem("")
            liItem.Tag = ""
            liItem.BackColor = clBack3
            liItem.ForeColor = clFont3
            liItem.Font = New Font(lvList.Font.FontFamily, lvList.Font.Size, FontStyle.Bold)
            For intR As Integer = 1 To lvList.Columns.Count - 1
                liItem.SubItems.Add("")
            Next
            For intR As Integer = 0 To lvList.Columns.Count - 1
                Select Case intR
                    Case intTitleIndex
                        liItem.SubItems(intTitleIndex).Text = "  [누계]"
                    Case intCountIndex
                        liItem.SubItems(intCountIndex).Text = fnFormatComma(intRowCountTotal, 2, False, True) & "건"
                End Select
            Next
            For intSumInx As Integer = 0 To intSumIndex.Length - 1
                liItem.SubItems(intSumIndex(intSumInx)).Text = fnFormatComma(dblSum(intSumInx), 2, False, True)
            Next
            lvList.Items.Add(liItem)
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport("fnListViewSum", ex)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' DataGridView counterpart of fnListViewSum with the same grouping, insertion and total rules.
    ''' A Nothing row Tag becomes an empty string, and Nothing sum cells are skipped while grouping.
    ''' Cells are made with CreateCells and styled one by one, and the total row keeps the subtotal
    ''' colours with a bold font in each cell. Key cells are read with Value.ToString, so a Nothing
    ''' key cell raises and the call ends in the error report.
    ''' </summary>
    Public Sub fnGridViewSum(ByVal lvList As Quariza.VistaGrid, ByVal intBaseIndex As Integer, ByVal intTitleIndex As Integer, ByVal intSumIndex() As Integer, Optional ByVal strSum1 As String = "합계", Optional ByVal strSum2 As String = "누계", Optional ByVal intCountIndex As Integer = -1)
        Dim aryList As New ArrayList
        Dim liItem As DataGridViewRow
        Dim dblSum(intSumIndex.Length) As Double
        Dim intRowCount As Integer = 0
        Dim intRowCountTotal As Integer = 0
        Dim intAddCount As Integer = 0
        Dim strBaseText As String = "strKey"
        Dim strTag As String = ""
        Dim clBack1 As System.Drawing.Color = Color.WhiteSmoke
        Dim clBack2 As System.Drawing.Color = Color.LightYellow
        Dim clFont1 As System.Drawing.Color = Color.DodgerBlue
        Dim clFont2 As System.Drawing.Color = Color.DodgerBlue
        Try
            intRowCount = 0
            intRowCountTotal = 0
            ' An empty grid exits before anything is summed.
            If lvList.Rows.Count = 0 Then Exit Sub
            For intSumInx As Integer = 0 To intSumIndex.Length - 1
                dblSum(intSumInx) = 0
            Next
            If intBaseIndex >= 0 Then
                For Each liItemS As DataGridViewRow In lvList.Rows
                    If strBaseText = liItemS.Cells(intBaseIndex).Value.ToString Or strBaseText = "strKey" Then
                        If strBaseText = "strKey" Then
                            strBaseText = liItemS.Cells(intBaseIndex).Value.ToString
                            ' A missing Tag is replaced with an empty string before ToString, so
                            ' the first row's tag can always be copied to the subtotal rows.
                            If liItemS.Tag Is Nothing Then liItemS.Tag = ""
                            strTag = liItemS.Tag.ToString
                        End If
                        For intSumInx As Integer = 0 To intSumIndex.Length - 1
                            ' Empty sum cells add nothing rather than raising.
                            If liItemS.Cells(intSumIndex(intSumInx)).Value IsNot Nothing Then dblSum(intSumInx) += fnFormatInteger(liItemS.Cells(intSumIndex(intSumInx)).Value.ToString)
                        Next
                        intRowCount += 1
                        intRowCountTotal += 1
                    Else
                        liItem = New DataGridViewRow
                        ' CreateCells builds one cell per grid column, so the index writes below
                        ' stay in range.
                        liItem.CreateCells(lvList)
                        liItem.Tag = strTag
                        For intR As Integer = 0 To lvList.Columns.Count - 1
                            With liItem.Cells(intR)
                                .Style.ForeColor = clFont1
                                .Style.BackColor = clBack1
                            End With
                        Next
                        For intR As Integer = 0 To lvList.Columns.Count - 1
                            Select Case intR
                                Case intTitleIndex
                                    liItem.Cells(intTitleIndex).Value = "  [" & strSum1.Replace("[*]", strBaseText) & "]"
                                Case intCountIndex
                                    liItem.Cells(intCountIndex).Value = fnFormatComma(intRowCount, 2, False, True) & "건"
                            End Select
                        Next
                        For intSumInx As Integer = 0 To intSumIndex.Length - 1
                            liItem.Cells(intSumIndex(intSumInx)).Value = fnFormatComma(dblSum(intSumInx), 2, False, True)
                        Next
                        aryList.Add(New Quariza.MyCode(strBaseText, liItem))
                        intRowCount = 0
                        For intSumInx As Integer = 0 To intSumIndex.Length - 1
                            dblSum(intSumInx) = 0
                        Next
                        strBaseText = liItemS.Cells(intBaseIndex).Value.ToString
                        For intSumInx As Integer = 0 To intSumIndex.Length - 1
                            If liItemS.Cells(intSumIndex(intSumInx)).Value IsNot Nothing Then dblSum(intSumInx) += fnFormatInteger(liItemS.Cells(intSumIndex(intSumInx)).Value.ToString)
                        Next
                        intRowCount += 1
                        intRowCountTotal += 1
                    End If
                Next
                If strBaseText <> "strKey" Then
                    liItem = New DataGridViewRow
                    liItem.CreateCells(lvList)
                    liItem.Tag = strTag
                    For intR As Integer = 0 To lvList.Columns.Count - 1
                        With liItem.Cells(intR)
                            .Style.ForeColor = clFont1
                            .Style.BackColor = clBack1
                        End With
                    Next
                    For intR As Integer = 0 To lvList.Columns.Count - 1
                        Select Case intR
                            Case intTitleIndex
                                liItem.Cells(intTitleIndex).Value = "  [" & strSum1.Replace("[*]", strBaseText) & "]"
                            Case intCountIndex
                                liItem.Cells(intCountIndex).Value = fnFormatComma(intRowCount, 2, False, True) & "건"
                        End Select
                    Next
                    For intSumInx As Integer = 0 To intSumIndex.Length - 1
                        liItem.Cells(intSumIndex(intSumInx)).Value = fnFormatComma(dblSum(intSumInx), 2, False, True)
                    Next
                    aryList.Add(New Quariza.MyCode(strBaseText, liItem))
                End If
                'add row
                strBaseText = ""
                intAddCount = 0
                For Each clCode As Quariza.MyCode In aryList
                    For intR As Integer = intAddCount To lvList.Rows.Count - 1
                        ' Uses the same before-the-first-differing-row placement as fnListViewSum,
                        ' comparing the text of the key cell.
                        If clCode.fnText <> lvList.Rows(intR).Cells(intBaseIndex).Value.ToString Then
                            lvList.Rows.Insert(intR, CType(clCode.fnCode(0), DataGridViewRow))
                            intAddCount = intR + 1
                            Exit For
                        End If
                    Next
                Next
                ' The last group's subtotal has no later row to precede, so it is appended at the
                ' end.
                If aryList.Count > 0 Then lvList.Rows.Add(CType(aryList(aryList.Count - 1).fnCode(0), DataGridViewRow))
                'Total
                For intSumInx As Integer = 0 To intSumIndex.Length - 1
                    dblSum(intSumInx) = 0
                Next
                ' The grand total is taken from the subtotal cells, as in fnListViewSum.
                For Each clCode As Quariza.MyCode In aryList
                    liItem = clCode.fnCode(0)
                    For intSumInx As Integer = 0 To intSumIndex.Length - 1
                        dblSum(intSumInx) += fnFormatInteger(liItem.Cells(intSumIndex(intSumInx)).Value.ToString)
                    Next
                    liItem = Nothing
                Next
            Else
                ' With no key column, every row is counted and summed directly.
                For Each liItemS As DataGridViewRow In lvList.Rows
                    intRowCountTotal += 1
                    For intSumInx As Integer = 0 To intSumIndex.Length - 1
                        dblSum(intSumInx) += fnFormatInteger(liItemS.Cells(intSumIndex(intSumInx)).Value.ToString)
                    Next
                Next
            End If
            liItem = New DataGridViewRow
            liItem.CreateCells(lvList)
            liItem.Tag = ""
            For intR As Integer = 0 To lvList.Columns.Count - 1
                With liItem.Cells(intR)
                    .Style.ForeColor = clFont1
                    .Style.BackColor = clBack1
                    ' The bold font is set per cell because a DataGridViewRow has no row-wide
                    ' Font.
                    .Style.Font = New Font("굴림", 9, FontStyle.Bold)
                End With
            Next
            For intR As Integer = 0 To lvList.Columns.Count - 1
                Select Case intR
                    Case intTitleIndex
                        liItem.Cells(intTitleIndex).Value = "  [" & strSum2 & "]"
                    Case intCountIndex
                        liItem.Cells(intCountIndex).Value = fnFormatComma(intRowCountTotal, 2, False, True) & "건"
                End Select
            Next
            For intSumInx As Integer = 0 To intSumIndex.Length - 1
                liItem.Cells(intSumIndex(intSumInx)).Value = fnFormatComma(dblSum(intSumInx), 2, False, True)
            Next
            ' The total row goes in last, after the final subtotal.
            lvList.Rows.Add(liItem)
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport("fnListViewSum", ex)
        Finally
        End Try
    End Sub
#End Region

#Region " 동의어 관련 "
    ''' <summary>
    ''' Expands a comma-separated keyword list with synonyms from DT_SYNONYM. Duplicates and empty
    ''' entries are dropped while first-seen order is kept. Then every other keyword sharing a
    ''' SynonymIdx with a listed keyword is appended once after the originals. Example:
    ''' 'milk,milk,cream', where milk and dairy share a SynonymIdx, returns 'milk,cream,dairy'.
    ''' Empty input returns an empty string, and a failure returns whatever was built so far.
    ''' </summary>
    Public Function fnGetSynonymKeyword(ByVal strTarget As String) As String
        Dim strKeyword As String = ""
        Dim strKeywordOther As String = ""
        Try
            If strTarget.Length > 0 Then
                For Each strKey As String In strTarget.Split(",")
                    ' strKeyword ends with ',' throughout this loop and starts empty, so its split
                    ' always contains an empty entry; that is why empty tokens are never added.
                    If strKeyword.Split(",").Contains(strKey) = False Then strKeyword &= strKey & ","
                Next
                ' Only the trailing comma is removed, giving the de-duplicated originals that the
                ' synonym pass and the result start from.
                strKeyword = strKeyword.TrimEnd(",")
                For Each strKey As String In strKeyword.Split(",")
                    If strKey.Length > 0 Then
                        ' Single quotes are removed before the key goes into the Select filter, so
                        ' a quote cannot end the string literal. A key containing a quote
                        ' therefore matches the stored keyword written without it.
                        For Each drKey As DataRow In DT_SYNONYM.Select("Keyword='" & strKey.Replace("'", "") & "'")
                            ' Every keyword in the same SynonymIdx group is a candidate, including
                            ' the key itself, which the next test excludes.
                            For Each drSubKey As DataRow In DT_SYNONYM.Select("SynonymIdx=" & drKey("SynonymIdx"))
                                If strKey <> drSubKey("Keyword") Then
                                    ' Synonyms already among the originals or already collected
                                    ' are skipped, so each one appears once.
                                    If strKeywordOther.Split(",").Contains(drSubKey("Keyword")) = False AndAlso strKeyword.Split(",").Contains(drSubKey("Keyword")) = False Then
                                        strKeywordOther &= drSubKey("Keyword") & ","
                                    End If
                                End If
                            Next
                        Next
                    End If
                Next
                ' Synonyms always follow the original keywords, never interleave with them.
                If strKeywordOther.Length > 0 Then
                    strKeyword &= "," & strKeywordOther.TrimEnd(",")
                End If
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport("fnGetSynonymKeyword", ex)
        Finally
        End Try
        Return strKeyword
    End Function
#End Region

#Region " 브랜드 정보 :: 점포관련 "
    ''' <summary>
    ''' Reads the store's CompanySign bytes and converts them with DF.fnConvertDBByteToImage.
    ''' Returns Nothing when there is no row, the column is DBNull, or the call fails; with several
    ''' rows the last non-null sign wins.
    ''' </summary>
    Public Function fnGetStoreSign(ByVal intStoreIdx As Integer) As Image
        Dim imgSign As Image = Nothing
        Try
            Dim dtStore As DataTable = fnGetExecProcSELECT("fnGetStoreDojang", "USP_Store_SELECT_FOR_Sign", New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlParameter("@StoreIdx", intStoreIdx))
            If dtStore.Rows.Count > 0 Then
                For Each drStore As DataRow In dtStore.Rows
                    If drStore("CompanySign") IsNot DBNull.Value Then
                        imgSign = DF.fnConvertDBByteToImage(drStore("CompanySign"))
                    End If
                Next
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport("fnGetStoreSign", ex)
        End Try
        Return imgSign
    End Function
#End Region

#Region " 예약관련 "
    ''' <summary>
    ''' Decides whether an order for dtReserveDate can still be taken at dtNow. Returns 1 when it
    ''' can, -1 for a Saturday reservation when blnOrderSatTF is off, and -2 for a Sunday when
    ''' blnOrderSunTF is off. Returns -3 when the date is in the holiday table, and -4 when it falls
    ''' inside the lead time. Later checks overwrite earlier ones, so a Saturday that is also a
    ''' holiday yields -3. The lead time is intOrderDday plus the non-working days counted in
    ''' intHoliday, measured from dtNow after the cut-off shift.
    ''' </summary>
    Public Function fnGetCloseTime(ByVal intOrderDday As Integer, ByVal intOrderDTime As Integer, ByVal dtReserveDate As Date, ByVal dtNow As Date) As Integer
        Dim intReturn As Integer = 1
        Dim intHoliday As Integer = 0
        Try
            ' The holiday table is loaded once into the shared dtHoliday and reused by every later
            ' call without reloading.
            If dtHoliday Is Nothing Then
                dtHoliday = fnGetExecProcSELECT("fnGetCloseTime", "USP_Cfg_Holiday_SELECT_FOR_Order", New SqlParameter("@CompanyKey", VAR_COMPANY_KEY))
            End If
            ' After the cut-off, the order counts from the next day. With intOrderDTime 0 the
            ' cut-off is dtOrderCloseTime; otherwise the hour is padded to 'HH:00'. Example:
            ' intOrderDTime 9 gives '09:00', so at 09:30 the string compare '09:30' > '09:00'
            ' moves dtNow one day on.
            If intOrderDTime = 0 Then
                If dtNow.ToString("HH:mm") > dtOrderCloseTime Then
                    dtNow = dtNow.AddDays(1)
                End If
            Else
                If dtNow.ToString("HH:mm") > intOrderDTime.ToString.PadLeft(2, "0") & ":00" Then
                    dtNow = dtNow.AddDays(1)
                End If
            End If
            ' Weekday counts Sunday as 1 and Saturday as 7 by default; these checks look at the
            ' reservation date, not the order date.
            If blnOrderSatTF = False AndAlso Weekday(dtReserveDate) = 7 Then
                intReturn = -1
            End If
            If blnOrderSunTF = False AndAlso Weekday(dtReserveDate) = 1 Then
                intReturn = -2
            End If
            ' A holiday match sets -3 even when a weekend rule already set -1 or -2.
            If dtHoliday.Select("RegDate='" & Quariza.DF.fnFormatDate(dtReserveDate) & "'").Length > 0 Then
                intReturn = -3
            End If
            ' If the order day, possibly shifted past the cut-off, is a Saturday or Sunday and its
            ' check flag is off, one more day is added to the lead time.
            If blnCheckSatTF = False AndAlso Weekday(dtNow) = 7 Then
                intHoliday = intHoliday + 1
            End If
            If blnCheckSunTF = False AndAlso Weekday(dtNow) = 1 Then
                intHoliday = intHoliday + 1
            End If
            If intReturn > 0 Then
                ' dtNow is cut to midnight so that Subtract(...).Days counts whole calendar days.
                dtNow = CDate(dtNow.ToString("yyyy-MM-dd"))
                If blnJobSatTF = False Then
                    ' Counts Saturdays up to the reservation: each whole week adds one, and the
                    ' remainder adds one more when it reaches the next Saturday. Example: an order
                    ' on Wednesday (Weekday 4) for the Monday 5 days later: 5 Mod 7 = 5 ≥ 7-4 = 3
                    ' adds 1, and Floor(5/7) adds 0, so one Saturday.
                    If (dtReserveDate.Subtract(dtNow).Days Mod 7) >= (7 - Weekday(dtNow)) Then
                        intHoliday += 1
                    End If
                    intHoliday += Math.Floor(dtReserveDate.Subtract(dtNow).Days / 7)
                End If
                If blnJobSunTF = False Then
                    ' Counts Sundays the same way; the next Sunday is 8-Weekday days away, and an
                    ' order day that is itself a Sunday always adds one. In the
                    ' Wednesday-to-Monday example, 5 ≥ 4 adds one Sunday, so intHoliday reaches 2.
                    If (dtReserveDate.Subtract(dtNow).Days Mod 7) >= (8 - Weekday(dtNow)) Or Weekday(dtNow) = 1 Then
                        intHoliday += 1
                    End If
                    intHoliday += Math.Floor(dtReserveDate.Subtract(dtNow).Days / 7)
                End If
                ' Adds the holiday rows dated up to the reservation whose WeekNumber is a weekday,
                ' or a Saturday or Sunday only when that day is worked. Holidays on non-working
                ' weekend days are thus not added on top of the weekend count above. The Boolean
                ' flags are concatenated into the filter text.
                intHoliday += dtHoliday.Select("(WeekNumber IN (2,3,4,5,6) OR (WeekNumber=1 AND 1=" & blnJobSunTF & ") OR (WeekNumber=7 AND 1=" & blnJobSatTF & ")) AND RegDate<='" & Quariza.DF.fnFormatDate(dtReserveDate) & "'").Length
                ' Example: intOrderDday 2 and intHoliday 2 reject any reservation earlier than
                ' dtNow plus 4 days with -4. A negative intOrderDday turns this check off.
                If intOrderDday >= 0 AndAlso dtReserveDate < Quariza.DF.fnFormatDate(dtNow.AddDays(intOrderDday + intHoliday)) Then
                    intReturn = -4
                End If
            End If

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport("fnGetCloseTime", ex)
        Finally
        End Try
        Return intReturn
    End Function
    ''' <summary>
    ''' Member balance for the store as of dtTartgetDate: PreMonthDo - PreMonthPay - PriceDoIn +
    ''' PriceDoOut - PricePayIn + PricePayOut, taken from the last returned row. Example: 1000 - 400
    ''' - 200 + 50 - 100 + 0 = 350. Returns 0 with no rows or on failure.
    ''' </summary>
    Public Function fnGetMemberPrice(ByVal intMemberIdx As Integer, ByVal intStoreIdx As Integer, ByVal dtTartgetDate As Date) As Double
        Dim blnResult As Boolean = False
        Dim dtVac As DataTable
        fnGetMemberPrice = 0
        Try
            dtVac = fnGetExecProcSELECT("fnValideClose", "USP_Member_SELECT_FOR_Price", _
                                         New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                         New SqlParameter("@MemberIdx", intMemberIdx), _
                                         New SqlParameter("@StoreIdx", intStoreIdx), _
                                         New SqlParameter("@TargetDate", dtTartgetDate))
            If dtVac.Rows.Count > 0 Then
                For Each drVac As DataRow In dtVac.Rows
                    ' With several rows, each overwrites the result, so only the last row counts.
                    fnGetMemberPrice = drVac("PreMonthDo") - drVac("PreMonthPay") - drVac("PriceDoIn") + drVac("PriceDoOut") - drVac("PricePayIn") + drVac("PricePayOut")
                Next
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport("fnValideClose", ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns PayPrice from the last row for the member and store between dtStartDate and
    ''' dtEndDate, or 0 with no rows or on failure.
    ''' </summary>
    Public Function fnGetMemberPricePay(ByVal intMemberIdx As Integer, ByVal intStoreIdx As Integer, ByVal dtStartDate As Date, ByVal dtEndDate As Date) As Double
        Dim blnResult As Boolean = False
        Dim dtVac As DataTable
        fnGetMemberPricePay = 0
        Try
            dtVac = fnGetExecProcSELECT("fnValideClose", "USP_Member_SELECT_FOR_PricePay", _
                                         New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                         New SqlParameter("@MemberIdx", intMemberIdx), _
                                         New SqlParameter("@StoreIdx", intStoreIdx), _
                                         New SqlParameter("@StartDate", dtStartDate), _
                                         New SqlParameter("@EndDate", dtEndDate))
            If dtVac.Rows.Count > 0 Then
                For Each drVac As DataRow In dtVac.Rows
                    fnGetMemberPricePay = drVac("PayPrice")
                Next
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport("fnValideClose", ex)
        Finally
        End Try
    End Function
#End Region

#Region " 에러 리턴 "
    ''' <summary>
    ''' Shows the library message box with VAR_PROGRAM_TITLE as the title argument and returns its
    ''' Boolean result.
    ''' </summary>
    Public Function fnMessageBox(ByVal MsgType As DF.MessageType, ByVal strAddMessage As String) As Boolean
        Return DF.fnMessageBox(MsgType, strAddMessage, VAR_PROGRAM_TITLE)
    End Function

    ' FUNC_REPORT lives in LandeTra; without these the project-wide Imports Quariza.DF would hand the
    ' unqualified fnErrorReport calls of this program to DF's own fnErrorReport.
    Public Sub fnErrorReport(ByVal ex As Exception)
        FUNC_REPORT.fnErrorReport(ex)
    End Sub
    Public Sub fnErrorReport(ByVal strSender As String, ByVal ex As Exception)
        FUNC_REPORT.fnErrorReport(strSender, ex)
    End Sub
    Public Sub fnErrorReport(ByVal strSender As String, ByVal ex As Exception, ByVal strEtcMemo As String)
        FUNC_REPORT.fnErrorReport(strSender, ex, strEtcMemo)
    End Sub
    ''' <summary>
    ''' This overload takes the message and trace as strings, for callers that have no Exception
    ''' object.
    ''' </summary>
    Public Sub fnErrorReport(ByVal strSender As String, ByVal strExMessage As String, ByVal strExTrann As String, ByVal strEtcMemo As String)
        FUNC_REPORT.fnErrorReport(strSender, strExMessage, strExTrann, strEtcMemo)
    End Sub

    ''' <summary>The message kinds frmEstimateRegByExcel names; each carries DF.MessageType's value.</summary>
    Public Enum gsMessageType
        Exclamation = DF.MessageType.MsgEtcExclamation
    End Enum
#End Region

#Region " List Size "
    ''' <summary>
    ''' Restores the grid's column layout through fnInitListViewColumnSizeDB, keyed by strFormName
    ''' with the company, user and member indexes. It then sets the row height to SET_LIST_SIZE plus
    ''' 5 pixels, so a setting of 20 gives 25.
    ''' </summary>
    Public Sub fnListSizeLoad(ByVal dgvTarget As Quariza.VistaGrid, ByVal strFormName As String)
        dgvTarget.fnInitListViewColumnSizeDB(strFormName, VARS_DBCONNECT.ConnectionStringFood, VAR_COMPANY_KEY, VAR_USER_Idx, VAR_MEMBER_Idx, "")
        dgvTarget.RowTemplate.Height = My.Settings.SET_LIST_SIZE + 5
    End Sub
#End Region


#Region " Form Config "

    ''' <summary>
    ''' Returns the option string saved for strMeName in SET_Form_Stting, a list of 'name=value|'
    ''' entries, or an empty string. Values must not contain '=', since only the text up to a second
    ''' '=' is returned.
    ''' </summary>
    Public Function fnGetFormCfg(ByVal strMeName As String) As String
        fnGetFormCfg = ""
        Try
            Dim strSet As String() = My.Settings.SET_Form_Stting.Split("|")
            For Each strValue As String In strSet
                If strValue.Split("=").Length > 1 Then
                    If strValue.Split("=")(0) = strMeName Then
                        fnGetFormCfg = strValue.Split("=")(1)
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport("fnGetFormCfg", ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Replaces or appends the entry for strMeName and writes the whole setting string back;
    ''' entries without '=' are dropped. strCfg is the comma-joined option list that
    ''' fnSetFormCfgItem later reads by index, so it must contain neither '|' nor '='.
    ''' </summary>
    Public Sub fnSetFormCfg(ByVal strMeName As String, ByVal strCfg As String)
        Dim strSetting As String = ""
        Dim blnAdd As Boolean = False
        Dim strSet As String() = My.Settings.SET_Form_Stting.Split("|")
        For Each strValue As String In strSet
            If strValue.Split("=").Length > 1 Then
                If strValue.Split("=")(0) = strMeName Then
                    strSetting &= strMeName & "=" & strCfg & "|"
                    blnAdd = True
                Else
                    strSetting &= strValue & "|"
                End If
            End If
        Next
        ' A form saved for the first time gets its entry at the end; existing entries keep their
        ' positions.
        If blnAdd = False Then
            strSetting &= strMeName & "=" & strCfg & "|"
        End If
        My.Settings.SET_Form_Stting = strSetting
    End Sub

    ''' <summary>
    ''' Each fnSetFormCfgItem overload reads field intIndex of a comma-separated option string and
    ''' applies it to one control or variable. An index beyond the last field leaves the target
    ''' untouched, and conversion errors are swallowed silently. For this radio pair, an empty field
    ''' or True checks rdoTargetA and False checks rdoTargetB. Example: 'True,,False' with index 2
    ''' checks rdoTargetB, while index 1 checks rdoTargetA.
    ''' </summary>
    Public Sub fnSetFormCfgItem(ByVal strCfg As String, ByVal intIndex As Integer, ByVal rdoTargetA As RadioButton, ByVal rdoTargetB As RadioButton)
        Try
            If strCfg.Split(",").Length > intIndex Then
                If strCfg.Split(",")(intIndex).Length = 0 Then
                    rdoTargetA.Checked = True
                Else
                    If CBool(strCfg.Split(",")(intIndex)) Then
                        rdoTargetA.Checked = True
                    Else
                        rdoTargetB.Checked = True
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' An empty field leaves the check box as it is; otherwise CBool sets it, and text that CBool
    ''' cannot convert changes nothing.
    ''' </summary>
    Public Sub fnSetFormCfgItem(ByVal strCfg As String, ByVal intIndex As Integer, ByVal rdoTargetA As CheckBox)
        Try
            If strCfg.Split(",").Length > intIndex Then
                If strCfg.Split(",")(intIndex).Length > 0 Then
                    rdoTargetA.Checked = CBool(strCfg.Split(",")(intIndex))
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' ByRef: the caller's variable keeps its value unless the field is non-empty.
    ''' </summary>
    Public Sub fnSetFormCfgItem(ByVal strCfg As String, ByVal intIndex As Integer, ByRef strTarget As String)
        Try
            If strCfg.Split(",").Length > intIndex Then
                If strCfg.Split(",")(intIndex).Length > 0 Then
                    strTarget = strCfg.Split(",")(intIndex)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The field is parsed with fnFormatInteger; an empty field keeps the caller's value.
    ''' </summary>
    Public Sub fnSetFormCfgItem(ByVal strCfg As String, ByVal intIndex As Integer, ByRef intTartget As Integer)
        Try
            If strCfg.Split(",").Length > intIndex Then
                If strCfg.Split(",")(intIndex).Length > 0 Then
                    intTartget = fnFormatInteger(strCfg.Split(",")(intIndex))
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A non-empty field replaces the box's Text; an empty field keeps what the box already shows.
    ''' </summary>
    Public Sub fnSetFormCfgItem(ByVal strCfg As String, ByVal intIndex As Integer, ByVal txtTarget As Quariza.VistaBox)
        Try
            If strCfg.Split(",").Length > intIndex Then
                If strCfg.Split(",")(intIndex).Length > 0 Then
                    txtTarget.Text = strCfg.Split(",")(intIndex)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub fnSetFormCfgItem(ByVal strCfg As String, ByVal intIndex As Integer, ByVal rdoPanel As Panel)
        Try
            If strCfg.Split(",").Length > intIndex Then
                If strCfg.Split(",")(intIndex).Length > 0 Then
                    Quariza.DF.fnSetRadioValue(strCfg.Split(",")(intIndex), rdoPanel)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Selects the matching item through DF.fnSetComboIdx, then falls back to the first item
    ''' whenever nothing ended up selected, including when the index is out of range. On an empty
    ''' combo that fallback raises and is swallowed.
    ''' </summary>
    Public Sub fnSetFormCfgItem(ByVal strCfg As String, ByVal intIndex As Integer, ByVal cboCombo As ComboBox)
        Try
            If strCfg.Split(",").Length > intIndex Then
                If strCfg.Split(",")(intIndex).Length > 0 Then
                    Quariza.DF.fnSetComboIdx(cboCombo, strCfg.Split(",")(intIndex), 0)
                End If
            End If
            If cboCombo.SelectedIndex < 0 Then cboCombo.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " 장바구니 출력 관련 "

    ''' <summary>
    ''' Builds an off-screen VistaList of cart rows using the print layout stored under
    ''' intPrintCartIdx, then prints it through clsPrintCartCustom. Columns come from the configured
    ''' items with UseTF=1, in their stored order. Rows are the dtCart rows with DeleteTF False,
    ''' sorted by an expression built from the paging, table-up and order settings. strPrintSum
    ''' names the field that groups rows for subtotals.
    ''' </summary>
    Public Sub fnPrintCart(ByVal dgvGoods As Quariza.VistaGrid, ByVal dtCart As DataTable, ByVal meForm As Form, ByVal dtpDate As Quariza.PriviNixDateTermPicker, ByVal intPrintCartIdx As Integer, ByVal blnAllTF As Boolean, ByVal blnSaveTF As Boolean, ByVal strPrintSum As String, ByVal strOrderDiv As String)
        ' dgvGoods only decides whether anything is printed: with no rows the no-selection message
        ' shows and nothing else runs.
        If dgvGoods.Rows.Count = 0 Then
            fnMessageBox(MessageType.NoSelectPrint, "인쇄할 항목을 체크하세요.")
            Exit Sub
        End If
        Dim lvCartList As New Quariza.VistaList
        Dim chCartList As ColumnHeader
        Dim aryPrintMember As New ArrayList
        Dim dtPrintConfig As DataTable
        Dim dtPrintConfigItem As DataTable
        Dim drPrintConfig As DataRow
        Dim intCountStyle As Integer = 0
        Dim intPrintConut As Integer = 1
        Dim strResult As String = ""
        Dim strItemText As String = ""
        Dim blnDateTitle As Boolean = False
        Dim blnCountWayLastTF As Boolean = False
        ' datDateCursor is reset to the picker's start before each walk over the date range.
        Dim datDateCursor As Date = dtpDate.fnGetStartDate
        Dim blnValid As Boolean = True
        Dim intPreRow As Integer = 0
        Dim intNowRow As Integer = 0
        Dim intStoreIdx As Integer = 0
        Dim strSchoolName As String = ""
        Dim strTel As String = ""
        Dim blnSum As Boolean = False
        Dim intSumInx As Integer = -1
        Dim intSumIdx() As Integer = {}
        Dim intSumTotalIndex As Integer = -1
        Dim intCountTotalIndex As Integer = -1
        Dim aryCountDate As New ArrayList
        Try
            meForm.Cursor = Cursors.WaitCursor
            ' Row 0 of the header table holds the layout flags read throughout; without a row the
            ' call raises and ends in the error report.
            dtPrintConfig = fnGetExecProcSELECT(meForm.Text, "USP_Cfg_PrintCartInfo_SELECT", New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlParameter("@PrintCartIdx", intPrintCartIdx))
            drPrintConfig = dtPrintConfig.Rows(0)
            dtPrintConfigItem = fnGetExecProcSELECT(meForm.Text, "USP_Cfg_PrintCart_SELECT", New SqlParameter("@CompanyKey", VAR_COMPANY_KEY), New SqlParameter("@PrintCartIdx", intPrintCartIdx))
            Dim strTarget As String
            ' This first pass creates the columns. Column indexes follow the order of these items,
            ' which the fill loop below repeats row by row.
            For Each drConfig As DataRow In dtPrintConfigItem.Select("UseTF=1", "")
                If drConfig("FieldName") = "GoodsCount" Or drConfig("FieldName") = "GoodsCountOrg" Then
                    ' CountWayDiv 'B' spreads quantities over one column per day of the picker
                    ' range, followed by the usual quantity column. Each day column is named with
                    ' its formatted date, which later code recognises through IsDate. Example: a
                    ' three-day range gives three day columns and one total column, and
                    ' aryCountDate collects all four indexes.
                    Select Case drPrintConfig("CountWayDiv")
                        Case "B"
                            datDateCursor = dtpDate.fnGetStartDate
                            While datDateCursor <= dtpDate.fnGetEndDate
                                chCartList = New ColumnHeader
                                fnColumnAdd(chCartList, drConfig, DF.fnFormatDate(datDateCursor, DF.DateFormat.yyyy_MM_dd_D), DF.fnFormatDate(datDateCursor))
                                lvCartList.Columns.Add(chCartList)
                                datDateCursor = datDateCursor.AddDays(1)
                                ' Each day column index is recorded as a sum column for the
                                ' subtotals.
                                aryCountDate.Add(lvCartList.Columns.Count - 1)
                            End While
                            blnCountWayLastTF = True
                        Case Else
                            blnCountWayLastTF = False
                    End Select
                    chCartList = New ColumnHeader
                    fnColumnAdd(chCartList, drConfig, "", "")
                    lvCartList.Columns.Add(chCartList)
                    ' The quantity column itself is always a sum column, in either layout.
                    aryCountDate.Add(lvCartList.Columns.Count - 1)
                Else
                    chCartList = New ColumnHeader
                    fnColumnAdd(chCartList, drConfig, "", "")
                    lvCartList.Columns.Add(chCartList)
                    ' A printed DocDate column adds DocDate after ReserveDate wherever the sort
                    ' below includes the reservation date.
                    If drConfig("FieldName") = "DocDate" Then
                        blnDateTitle = True
                    End If
                End If
                ' Remembers the column index of the strPrintSum field, which becomes the subtotal
                ' key column.
                If strPrintSum.Length > 0 AndAlso strPrintSum = drConfig("FieldName") Then
                    intSumTotalIndex = lvCartList.Columns.Count - 1
                End If
            Next
            ' If the grouping field is not printed, a zero-width column is added for it and filled
            ' for each row below, so fnListViewSum still has a key column to read.
            If strPrintSum.Length > 0 AndAlso intSumTotalIndex < 0 Then
                chCartList = New ColumnHeader
                chCartList.Text = strPrintSum
                chCartList.Tag = New Quariza.MyCode(strPrintSum, False)
                chCartList.Name = strPrintSum
                chCartList.Width = 0
                chCartList.TextAlign = HorizontalAlignment.Left
                lvCartList.Columns.Add(chCartList)
                intSumTotalIndex = lvCartList.Columns.Count - 1
                blnSum = True
            End If
            lvCartList.BeginUpdate()
            lvCartList.Items.Clear()
            strTarget = ""
            ' strTarget builds the DataTable sort expression as a comma list. Fields added earlier
            ' sort first, and the later blocks check with InStr before adding a field so it is not
            ' listed twice.
            If drPrintConfig("PagingTF") = True Then
                If drPrintConfig("PagingMemberCateTF") = True Then
                    strTarget &= "MemberCateNameOut,"
                End If
                If drPrintConfig("PagingCarNumberTF") = True Then
                    strTarget &= "CarNumber, CarIdx, TestTime DESC,"
                End If
                If drPrintConfig("PagingSchoolTitleTF") = True Then
                    strTarget &= "SchoolTitle, SchoolMemberIdx, OutAddress, DetailTitle, DayTF,"
                End If
                If drPrintConfig("PagingMemerInTF") = True Then
                    strTarget &= "CompanyNickName, MemberIdx,"
                End If
                ' A second test of PagingSchoolTitleTF adds the reservation date after the member
                ' fields.
                If drPrintConfig("PagingSchoolTitleTF") = True Then
                    If blnDateTitle Then
                        strTarget &= "ReserveDate, DocDate,"
                    Else
                        strTarget &= "ReserveDate,"
                    End If
                End If
            End If
            ' Table-up flags add car, school, member and date fields to the sort, each only when
            ' it is not already present.
            If drPrintConfig("TableUpTF") = True Then
                If drPrintConfig("TableUpCarNumberTF") = True Or drPrintConfig("TableUpSchoolTitleTelTF") = True Or drPrintConfig("TableUpTestTimeTF") = True Then
                    If InStr(strTarget, "CarNumber") = 0 Then
                        strTarget &= "CarNumber, CarIdx, TestTime DESC,"
                    End If
                End If
                If drPrintConfig("TableUpSchoolTitleTF") = True Or drPrintConfig("TableUpSchoolTitleTelTF") = True Then
                    If InStr(strTarget, "SchoolTitle") = 0 Then
                        strTarget &= "SchoolTitle, SchoolMemberIdx, OutAddress, DetailTitle, DayTF,"
                    End If
                End If
                If drPrintConfig("TableUpCompanyNickNameTF") = True Or drPrintConfig("TableUpCompanyNickNameTelTF") = True Then
                    If InStr(strTarget, "CompanyNickName") = 0 Then
                        strTarget &= "CompanyNickName, MemberIdx,"
                    End If
                End If
                If drPrintConfig("TableUpReserveDateTF") = True Then
                    If InStr(strTarget, "ReserveDate") = 0 Then
                        If blnDateTitle Then
                            strTarget &= "ReserveDate, DocDate,"
                        Else
                            strTarget &= "ReserveDate,"
                        End If
                    End If
                End If
            End If
            ' The grouping field is added to the sort so that rows of one group are adjacent, as
            ' fnListViewSum requires; fields added earlier still sort ahead of it.
            If strPrintSum.Length > 0 Then
                If InStr(strTarget, strPrintSum) = 0 Then
                    strTarget &= strPrintSum & ","
                End If
                ' The first of these columns that exists becomes the subtotal label column.
                For Each strOption As String In New String() {"GoodsName", "BidGoodsName", "GoodsStd", "BidGoodsStd", "CompanyNickName", "SchoolTitle"}
                    If lvCartList.Columns.ContainsKey(strOption) Then
                        intCountTotalIndex = lvCartList.Columns(strOption).Index
                        Exit For
                    End If
                Next
                ' The first existing column other than the label column receives the row count.
                For Each strOption As String In New String() {"UnitText", "BidUnit", "GoodsStd", "GoodsName", "BidGoodsName", "CompanyNickName", "SchoolTitle"}
                    If lvCartList.Columns.ContainsKey(strOption) Then
                        If lvCartList.Columns(strOption).Index <> intCountTotalIndex Then
                            intSumInx = lvCartList.Columns(strOption).Index
                            Exit For
                        End If
                    End If
                Next
                ' The sum columns are the quantity columns collected in aryCountDate. Without a
                ' grouping field intSumIdx stays empty and no subtotals are made.
                ReDim intSumIdx(aryCountDate.Count - 1)
                For intSumInxRow As Integer = 0 To aryCountDate.Count - 1
                    intSumIdx(intSumInxRow) = aryCountDate(intSumInxRow)
                Next
            End If
            ' A strOrderDiv of A to D overrides the stored OrderDiv; any other value falls back to
            ' the stored setting.
            Select Case strOrderDiv
                Case "A"
                    If InStr(strTarget, "CompanyNickName") = 0 Then
                        strTarget &= "CompanyNickName, MemberIdx,"
                    End If
                Case "B"
                    If InStr(strTarget, "GoodsName") = 0 Then
                        strTarget &= "GoodsName, GoodsStd, GoodsIdx,"
                    End If
                Case "C"
                    If InStr(strTarget, "SchoolNickName") = 0 Then
                        strTarget &= "SchoolNickName,"
                    End If
                Case "D"
                    If InStr(strTarget, "TargetName") = 0 Then
                        strTarget &= "TargetName,"
                    End If
                Case Else
                    ' Stored OrderDiv: A sorts by member, B by school, E by location then school,
                    ' F by school nickname.
                    Select Case drPrintConfig("OrderDiv")
                        Case "A"
                            If InStr(strTarget, "CompanyNickName") = 0 Then
                                strTarget &= "CompanyNickName, MemberIdx,"
                            End If
                        Case "B"
                            If InStr(strTarget, "SchoolTitle") = 0 Then
                                strTarget &= "SchoolTitle, SchoolMemberIdx, OutAddress, DetailTitle, DayTF,"
                            End If
                        Case "E"
                            If InStr(strTarget, "LocationText") = 0 Then
                                strTarget &= "LocationText,"
                            End If
                            If InStr(strTarget, "SchoolTitle") = 0 Then
                                strTarget &= "SchoolTitle, SchoolMemberIdx, OutAddress, DetailTitle, DayTF,"
                            End If
                        Case "F"
                            If InStr(strTarget, "SchoolNickName") = 0 Then
                                strTarget &= "SchoolNickName,"
                            End If
                    End Select
            End Select
            ' OrderDiv2 sets the finer ordering; without a matching value, rows sort by goods.
            Select Case drPrintConfig("OrderDiv2")
                Case "D"
                    If InStr(strTarget, "ReserveDate") = 0 Then
                        If blnDateTitle Then
                            strTarget &= "DetailNo, GoodsName, GoodsIdx, GoodsStd, ReserveDate, DocDate,"
                        Else
                            strTarget &= "DetailNo, GoodsName, GoodsIdx, GoodsStd, ReserveDate,"
                        End If
                    Else
                        ' When ReserveDate is already in the sort, only the detail number and
                        ' goods fields are added.
                        strTarget &= "DetailNo, GoodsName, GoodsIdx,"
                    End If
                Case "G"
                    If InStr(strTarget, "SchoolNickName") = 0 Then
                        strTarget &= "SchoolNickName,"
                    End If
                Case "H"
                    If InStr(strTarget, "CompanyNickName") = 0 Then
                        strTarget &= "CompanyNickName, MemberIdx, GoodsName, GoodsIdx,GoodsStd,"
                    End If
                Case Else
                    strTarget &= "GoodsName, GoodsStd, GoodsIdx,"
            End Select
            ' In the per-day layout, rows also sort by school fields so that identical lines for
            ' the same goods land next to each other, which the merge step below relies on.
            If blnCountWayLastTF Then
                If InStr(strTarget, "SchoolTitle") = 0 Then
                    strTarget &= "SchoolTitle, DetailTitle, OutAddress,"
                End If
            End If
            ' ReserveDate always ends up in the sort.
            If InStr(strTarget, "ReserveDate") = 0 Then
                If blnDateTitle Then
                    strTarget &= "ReserveDate, DocDate,"
                Else
                    strTarget &= "ReserveDate,"
                End If
            End If
            ' The trailing comma is removed so that Select accepts the sort expression.
            strTarget = strTarget.TrimEnd(",")
            ' The filter keeps non-deleted rows; 'TestTime DESC' inside the list sorts that one
            ' key descending.
            For Each drPrint As DataRow In dtCart.Select("DeleteTF=False", strTarget)
                ' Without the member-view permission the nickname is blanked in dtCart itself, so
                ' the caller's table keeps the blank.
                If VAR_USER_AUTH_MemberIn = False Then
                    drPrint("CompanyNickName") = ""
                End If
                intCountStyle = 0
                ' Store name and telephone come from the first row. Once a row from another store
                ' appears they are cleared and stay cleared, so the printout shows a store only
                ' when every row belongs to it.
                If intStoreIdx = 0 Then
                    intStoreIdx = drPrint("StoreIdx")
                    strSchoolName = drPrint("StoreCompanyTitle")
                    strTel = drPrint("StoreTel")
                End If
                If intStoreIdx <> drPrint("StoreIdx") Then
                    strSchoolName = ""
                    strTel = ""
                End If
                ' The first configured field supplies the item's own text, or a blank when that
                ' field is 'NO'.
                If dtPrintConfigItem.Select("UseTF=1", "")(0)("FieldName") = "NO" Then
                    strItemText = ""
                Else
                    strItemText = drPrint(dtPrintConfigItem.Select("UseTF=1", "")(0)("FieldName")).ToString
                End If
                Dim lvItem As ListViewItem = lvCartList.Items.Add(strItemText, 0)
                ' The tag wraps the source cart row, so later steps can read fields such as
                ' GoodsIdx from it.
                lvItem.Tag = New Quariza.MyCode("", drPrint)
                For Each drConfig As DataRow In dtPrintConfigItem.Select("UseTF=1", "")
                    ' intCountStyle is 0 only for the first configured item, whose value is
                    ' already the item text, so that item adds no subitem.
                    If intCountStyle > 0 Then
                        Select Case drConfig("FieldName")
                            Case "NO"
                                lvItem.SubItems.Add("")
                            Case "SchoolTitle"
                                lvItem.SubItems.Add((CType(drPrint("SchoolTitle") & " " & drPrint("OutAddress"), String).TrimEnd & " ") & drPrint("DetailTitle"))
                            Case "ReserveDate", "DocDate"
                                lvItem.SubItems.Add(DF.fnFormatDate(CDate(drPrint(drConfig("FieldName"))), DF.DateFormat.yyyy_MM_dd_D))
                            Case "RegDate"
                                lvItem.SubItems.Add(DF.fnFormatDate(CDate(drPrint(drConfig("FieldName"))), DF.DateFormat.yyyy_MM_dd_Short))
                            Case "GoodsCount", "GoodsCountOrg"
                                ' Per-day layout: each day column gets the quantity only on the
                                ' row's ReserveDate, followed by the total column, mirroring the
                                ' columns created above so that indexes line up.
                                If blnCountWayLastTF Then
                                    datDateCursor = dtpDate.fnGetStartDate
                                    While datDateCursor <= dtpDate.fnGetEndDate
                                        If DF.fnFormatDate(datDateCursor) = DF.fnFormatDate(CDate(drPrint("ReserveDate"))) Then
                                            If drPrint("ValidTF") = True Then
                                                lvItem.SubItems.Add(DF.fnFormatComma(drPrint("GoodsCount"), 2, False, False))
                                            Else
                                                lvItem.SubItems.Add("")
                                            End If
                                        Else
                                            lvItem.SubItems.Add("")
                                        End If
                                        datDateCursor = datDateCursor.AddDays(1)
                                    End While
                                    If drPrint("ValidTF") = True Then
                                        lvItem.SubItems.Add(DF.fnFormatComma(drPrint("GoodsCount"), 2, False, False))
                                    Else
                                        lvItem.SubItems.Add("")
                                    End If
                                Else
                                    If drPrint("ValidTF") = True Then
                                        lvItem.SubItems.Add(DF.fnFormatComma(drPrint("GoodsCount"), 2, False, False))
                                    Else
                                        ' An invalid line shows the change marker in orange-red
                                        ' instead of a quantity.
                                        lvItem.SubItems.Add("변경").ForeColor = Color.OrangeRed
                                    End If
                                End If
                            Case "GoodsPriceShow", "GoodsPriceTot", "GoodsTax"
                                lvItem.SubItems.Add(DF.fnFormatComma(drPrint(drConfig("FieldName")), 0, False, False))
                            Case "PriceSchool"
                                ' Falls back to PriceSchool2 when PriceSchool is 0.
                                If drPrint("PriceSchool") <> 0 Then
                                    lvItem.SubItems.Add(DF.fnFormatComma(drPrint("PriceSchool"), 0, False, False))
                                Else
                                    lvItem.SubItems.Add(DF.fnFormatComma(drPrint("PriceSchool2"), 0, False, False))
                                End If
                            Case "PriceBuy"
                                ' Purchase amount after discount: count × price × (100 − rate) /
                                ' 100. Example: 3 × 1000 with rate 10 gives 2700.
                                lvItem.SubItems.Add(DF.fnFormatComma(drPrint("GoodsCount") * drPrint("PriceBuy") * (100 - drPrint("DiscountRate")) / 100, 0, False, False))
                            Case "BidGoodsCount"
                                If drPrint("ValidTF") = True Then
                                    lvItem.SubItems.Add(DF.fnFormatComma(drPrint("GoodsCountOrg"), 2, False, False))
                                Else
                                    lvItem.SubItems.Add("변경")
                                End If
                            Case "BidModifyText"
                                If drPrint("ValidTF") = True Then
                                    Select Case drPrint("BidModifyDiv").ToString
                                        Case "A"
                                            strResult = ""
                                        Case "B"
                                            strResult = "추가"
                                        Case "C"
                                            ' The day of month from ReserveDatePre is formatted
                                            ' with dd; the remaining characters of the format
                                            ' string appear literally.
                                            strResult = "이동(" & CType(drPrint("ReserveDatePre"), Date).ToString("dd일에서)")
                                        Case "D"
                                            strResult = "삭제"
                                        Case "E"
                                            strResult = "오류02"
                                        Case "F"
                                            strResult = "오류03"
                                        Case "G"
                                            strResult = "오류04"
                                        Case "H"
                                            strResult = "증가(+" & DF.fnFormatComma(drPrint("GoodsCount") - drPrint("GoodsCountPre"), 2, False, False) & ")"
                                        Case "I"
                                            strResult = "감소(" & DF.fnFormatComma(drPrint("GoodsCount") - drPrint("GoodsCountPre"), 2, False, False) & ")"
                                        Case "J"
                                            strResult = "오류05"
                                        Case "K"
                                            strResult = "오류06"
                                        Case "L"
                                            strResult = "변경(←" & drPrint("CompanyNickNamePre").ToString & " " & drPrint("GoodsNamePre").ToString & ")"
                                        Case "M"
                                            strResult = "부분이동 " & drPrint("ModifyMemo").ToString
                                        Case "O"
                                            strResult = "선입(" & CType(drPrint("DocDate"), Date).ToString("dd일에서)")
                                    End Select
                                Else
                                    Select Case drPrint("BidModifyDivNext").ToString
                                        Case "A"
                                            strResult = ""
                                        Case "B"
                                            strResult = "추가"
                                        Case "C"
                                            strResult = "이동(" & CType(drPrint("ReserveDateNext"), Date).ToString("dd일로)")
                                        Case "D"
                                            strResult = "삭제"
                                        Case "E"
                                            strResult = "오류02"
                                        Case "F"
                                            strResult = "오류03"
                                        Case "G"
                                            strResult = "오류04"
                                        Case "H"
                                            strResult = "증가(+" & DF.fnFormatComma(drPrint("GoodsCountNext") - drPrint("GoodsCount"), 2, False, False) & ")"
                                        Case "I"
                                            strResult = "감소(" & DF.fnFormatComma(drPrint("GoodsCountNext") - drPrint("GoodsCount"), 2, False, False) & ")"
                                        Case "J"
                                            strResult = "오류05"
                                        Case "K"
                                            strResult = "오류06"
                                        Case "L"
                                            strResult = "변경"
                                        Case "M"
                                            strResult = "부분이동 " & drPrint("ModifyMemo").ToString
                                        Case "O"
                                            strResult = "선입(" & CType(drPrint("DocDate"), Date).ToString("dd일에서)")
                                    End Select
                                End If
                                lvItem.SubItems.Add(strResult)
                            Case "UseStockTF"
                                ' Stock use shows a circle mark; otherwise the cell is blank.
                                If drPrint("UseStockTF") = True Then
                                    lvItem.SubItems.Add("○")
                                Else
                                    lvItem.SubItems.Add("")
                                End If
                            Case Else
                                ' Any other field is copied as text if dtCart has that column;
                                ' otherwise the cell stays blank so later columns keep their
                                ' positions.
                                If dtCart.Columns.Contains(drConfig("FieldName").ToString) Then
                                    lvItem.SubItems.Add(drPrint(drConfig("FieldName")).ToString)
                                Else
                                    lvItem.SubItems.Add("")
                                End If
                        End Select
                    End If
                    intCountStyle += 1
                Next
                If blnSum AndAlso strPrintSum.Length > 0 Then
                    lvItem.SubItems.Add(drPrint(strPrintSum).ToString)
                End If
                ' Records the row's identifying indexes for each cart row read. Only the number of
                ' entries is used here, for the work log.
                aryPrintMember.Add(New Quariza.MyCode(
                                        "",
                                        mdGlobalVars.VAR_COMPANY_KEY,
                                        drPrint("OrgDateIdx"),
                                        drPrint("OrgDoIdx"),
                                        drPrint("OrgDetailIdx"),
                                        True))
                lvItem = Nothing
                ' Per-day layout: the new item is merged into the one above when both have the
                ' same GoodsIdx and identical text in every column that is neither a quantity
                ' column nor a day column. The day and total quantities are then added into the
                ' upper item and the new item is removed. Example: two lines for the same goods,
                ' with 5 on one day and 3 on another, become one line showing 5 and 3 in their day
                ' columns and 8 in the total.
                If blnCountWayLastTF Then
                    intNowRow = lvCartList.Items.Count - 1
                    intPreRow = intNowRow - 1
                    blnValid = True
                    If intPreRow >= 0 Then
                        ' Both tags wrap cart rows, and GoodsIdx is read from them through fnCode.
                        If Quariza.MyCode.fnCtype(lvCartList.Items(intPreRow).Tag).fnCode("GoodsIdx") = Quariza.MyCode.fnCtype(lvCartList.Items(intNowRow).Tag).fnCode("GoodsIdx") Then
                            For Each chItem As ColumnHeader In lvCartList.Columns
                                Select Case chItem.Name
                                    Case "GoodsCount", "GoodsCountOrg"
                                    Case Else
                                        ' Day columns are recognised because their names are
                                        ' formatted dates; they may differ between the two lines
                                        ' and are summed instead.
                                        If IsDate(chItem.Name) = False Then
                                            If lvCartList.Items(intPreRow).SubItems(chItem.Index).Text <> lvCartList.Items(intNowRow).SubItems(chItem.Index).Text Then
                                                blnValid = False
                                                Exit For
                                            End If
                                        End If
                                End Select
                            Next
                        Else
                            blnValid = False
                        End If
                        If blnValid Then
                            For Each chItem As ColumnHeader In lvCartList.Columns
                                Select Case chItem.Name
                                    Case "GoodsCount", "GoodsCountOrg"
                                        lvCartList.Items(intPreRow).SubItems(chItem.Index).Text = DF.fnFormatComma(DF.fnFormatInteger(lvCartList.Items(intPreRow).SubItems(chItem.Index).Text) + DF.fnFormatInteger(lvCartList.Items(intNowRow).SubItems(chItem.Index).Text), 2, False, True)
                                    Case Else
                                        If IsDate(chItem.Name) Then
                                            lvCartList.Items(intPreRow).SubItems(chItem.Index).Text = DF.fnFormatComma(DF.fnFormatInteger(lvCartList.Items(intPreRow).SubItems(chItem.Index).Text) + DF.fnFormatInteger(lvCartList.Items(intNowRow).SubItems(chItem.Index).Text), 2, False, True)
                                        End If
                                End Select
                            Next
                            ' Removing the just-added last item keeps the previous item as the
                            ' merge target for the next cart row.
                            lvCartList.Items.RemoveAt(intNowRow)
                        End If
                    End If
                End If
            Next
            ' Group subtotals: intSumTotalIndex is the key column, intCountTotalIndex the label
            ' column, intSumIdx the quantity columns, and intSumInx the count column.
            If lvCartList.Items.Count > 0 AndAlso intSumTotalIndex >= 0 Then
                Dim clSelectPrint As Quariza.MyCode = Nothing
                fnListViewSum(lvCartList, intSumTotalIndex, intCountTotalIndex, intSumIdx, , , intSumInx)
                ' Subtotal and total rows carry string tags. Each is retagged with a MyCode of
                ' text 'A' wrapping the row of the nearest source item above it. This needs the
                ' first item to be a source item.
                For Each lvItem As ListViewItem In lvCartList.Items
                    If lvItem.Tag.GetType.ToString <> "Quariza.MyCode" Then
                        lvItem.Tag = New Quariza.MyCode("A", clSelectPrint.fnCodeRow)
                    Else
                        clSelectPrint = lvItem.Tag
                    End If
                Next
            End If
            ' EndUpdate is also called in Finally, so updating ends even when an exception skips
            ' this line.
            lvCartList.EndUpdate()
            meForm.Cursor = Cursors.Default
            ' The list can still be empty when every cart row has DeleteTF set.
            If lvCartList.Items.Count = 0 Then
                fnMessageBox(DF.MessageType.NoSelectPrint, "인쇄할 항목을 체크하세요.")
                Exit Sub
            End If
            ' The store name and telephone passed here are empty when the rows came from more than
            ' one store.
            Dim clPrint As New clsPrintCartCustom(meForm.Icon, lvCartList, drPrintConfig, strSchoolName, strTel)
            clPrint.fnPrintDocument()
            ' The logged count covers every cart row read, including lines later merged into
            ' another.
            FUNC_REPORT.fnAddWorking(meForm.Text, FUNC_REPORT.WorkingLogDiv.Run, "리스트 출력:" & aryPrintMember.Count & "건")
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(meForm.Text, ex)
        Finally
            lvCartList.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Sets a column's header, name, width and alignment from a configuration row; the tag pairs
    ''' the field name with BoldTF. Empty optional arguments fall back to PrintTitleReal and
    ''' FieldName, so day columns pass their own header and date name. Align 3 means right, 2
    ''' centre, and anything else left.
    ''' </summary>
    Private Sub fnColumnAdd(ByVal columnItem As ColumnHeader, ByVal drItem As DataRow, Optional ByVal strPrintTitleReal As String = "", Optional ByVal strFieldName As String = "")
        If strPrintTitleReal = "" Then
            strPrintTitleReal = drItem("PrintTitleReal")
        End If
        If strFieldName = "" Then
            strFieldName = drItem("FieldName")
        End If
        columnItem.Text = strPrintTitleReal
        columnItem.Tag = New Quariza.MyCode(strFieldName, drItem("BoldTF"))
        columnItem.Name = strFieldName
        columnItem.Width = drItem("Width")
        Select Case drItem("Align")
            Case 3
                columnItem.TextAlign = HorizontalAlignment.Right
            Case 2
                columnItem.TextAlign = HorizontalAlignment.Center
            Case Else
                columnItem.TextAlign = HorizontalAlignment.Left
        End Select
    End Sub
    ''' <summary>
    ''' Finds the first visible grid row with the same OrgDateIdx, OrgDoIdx and OrgDetailIdx that is
    ''' also selected, copies its CartMemo and DetailMemo into drRow, and returns True. Returns
    ''' False when no row matches.
    ''' </summary>
    Private Function fnPrintCartCheckTF(ByVal dgvGoods As Quariza.VistaGrid, ByVal intDateIdx As Integer, ByVal intDoIdx As Integer, ByVal intDetailIdx As Integer, ByVal drRow As DataRow, ByVal blnAllTF As Boolean) As Boolean
        fnPrintCartCheckTF = False
        For Each dgvRow As DataGridViewRow In dgvGoods.Rows
            ' With blnAllTF set, the SelectTF test is bypassed, but the row must still be visible
            ' and match all three indexes.
            If dgvRow.Visible AndAlso dgvRow.Cells("OrgDateIdx").Value = intDateIdx AndAlso dgvRow.Cells("OrgDoIdx").Value = intDoIdx AndAlso dgvRow.Cells("OrgDetailIdx").Value = intDetailIdx AndAlso (dgvRow.Cells("SelectTF").Value = True Or blnAllTF) Then
                drRow("CartMemo") = dgvRow.Cells("CartMemo").Value.ToString
                drRow("DetailMemo") = dgvRow.Cells("DetailMemo").Value.ToString
                fnPrintCartCheckTF = True
                Exit For
            End If
        Next
    End Function
#End Region

End Module
