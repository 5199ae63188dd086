' Registers a member's attendance and shows whether the selected attendance type has already been
' recorded. On load, the combo box gets its fixed type codes and the radio button is chosen from
' the constructor argument. fnUpdateInfo then fetches a slash-separated value into strDate, and
' the radio handlers show the part before or after the slash. Saving sends the chosen type, the
' current time and machine details to the insert procedure. It returns success only when that
' procedure reports an Idx above zero.
Imports Quariza
Imports Quariza.DF
Imports Quariza.DF_Combo

Partial Public Class frmMemberAttendReg
    ''' <summary>
    ''' Type passed to the constructor; only "A" selects radio A on load, and any other value
    ''' selects radio B.
    ''' </summary>
    Private strAttendDiv As String = "A"
    ''' <summary>
    ''' Holds the scalar from the modify-select procedure; the text before the first slash belongs
    ''' to radio A and the text after it to radio B.
    ''' </summary>
    Private strDate As String = "A"
    ''' <summary> 정보를 로드하는 함수. </summary>
    Private Sub fnUpdateInfo()
        '정보가 수정되는 경우에는... 해당 번호로 select해서 출력해준다.
        Try
            Try
                strDate = fnGetExecProcScalar(Me.Text, "USP_Member_Attend_SELECT_Modify", _
                                              New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY), _
                                              New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx))
                ' An empty result becomes "/", so splitting gives two empty parts, the textbox
                ' stays blank and OK stays enabled.
                If String.IsNullOrEmpty(strDate) Then strDate = "/"
            Catch ex As Exception
                ' Uses the same "/" fallback on failure, so the load and radio handlers can still
                ' split the value.
                strDate = "/"
                FUNC_REPORT.fnErrorReport(Me.Text, ex)
            End Try
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary> 입력된 정보를 저장하는 함수. </summary>
    Private Function fnSave() As Boolean
        ' Stays False on every path except an insert that returns a positive Idx.
        fnSave = False

        Dim myDataRow As DataRow = Nothing  '读取数据
        Dim AL_Parameters As New ArrayList

        Dim blnSuccess As Boolean = False
        Dim intRowAffected As Integer = 0

        Dim CPUType As String = ""
        Dim ComputerDomain As String = ""
        Dim OSVersion As String = ""
        Dim MemoryType As String = ""

        Dim ProgramName As String = ""
        Dim ProgramVersion As String = ""
        Dim AttendDiv As String = ""
        '获取硬件信息
        Try
            '获取:CPU详细信息
            CPUType = CStr(Microsoft.Win32.Registry.LocalMachine.OpenSubKey("HARDWARE\DESCRIPTION\System\CentralProcessor\0").GetValue("ProcessorNameString", ""))

            ' The machine details are read in their own Try, so a failed lookup leaves that string
            ' empty and the save still goes ahead.
            ComputerDomain = System.Windows.Forms.SystemInformation.ComputerName.Trim()
            OSVersion = System.Environment.OSVersion.ToString().Trim()
            ' Environment.WorkingSet is this process's mapped physical memory in bytes, sent as
            ' text.
            MemoryType = System.Environment.WorkingSet.ToString().Trim()
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
        '获取程序信息
        Try
            ProgramName = Application.ProductName.ToString()
            ProgramVersion = Application.ProductVersion.ToString()
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
        Try
            Me.Cursor = Cursors.WaitCursor
            '입력된 정보 DB에 저장하기
            If fnGetRadioValue(rdoAttendDiv) <> "C" Then
                AttendDiv = fnGetRadioValue(rdoAttendDiv)
            Else
                AttendDiv = fnComboData(cboAttendDiv, 0)
            End If
            With AL_Parameters
                .Clear()

                .Add(New SqlClient.SqlParameter("@CompanyKey", VAR_COMPANY_KEY))
                .Add(New SqlClient.SqlParameter("@MemberIdx", VAR_MEMBER_Idx))
                .Add(New SqlClient.SqlParameter("@AttendTime", Now))
                .Add(New SqlClient.SqlParameter("@AttendDiv", AttendDiv))
                .Add(New SqlClient.SqlParameter("@EtcMemo", txtEtcMemo.Text))

                .Add(New SqlClient.SqlParameter("@ComputerMac", fnGetMacAddress()))
                .Add(New SqlClient.SqlParameter("@ComputerIP", fnGetIPAddress()))
                .Add(New SqlClient.SqlParameter("@ComputerIPReal", fnGetIPAddressOutside()))
                .Add(New SqlClient.SqlParameter("@ComputerDomain", ComputerDomain))
                .Add(New SqlClient.SqlParameter("@OSVersion", OSVersion))
                .Add(New SqlClient.SqlParameter("@ProgramVersion", Application.ProductVersion))
                .Add(New SqlClient.SqlParameter("@CPUType", CPUType))
                .Add(New SqlClient.SqlParameter("@MemoryType", MemoryType))
            End With
            myDataRow = fnGetExecProcDataRow(Me.Text, "USP_Member_Attend_INSERT", AL_Parameters)
            ' An Idx above zero is the new record's key; otherwise the row's ErrorMessage column
            ' is shown and reported.
            Select Case myDataRow.Item("Idx")
                Case Is > 0
                    intIdx = CInt(myDataRow.Item("Idx"))
                    fnSave = True
                Case Else
                    fnMessageBox(DF.MessageType.ExecProcError, myDataRow.Item("ErrorMessage"))
                    FUNC_REPORT.fnErrorReport(Me.Text, "fnSave오류", myDataRow.Item(0), myDataRow.Item("ErrorMessage"))
            End Select
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function
    Private Function fnDataVelidate() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Defaults to "A"; the value is only stored here and applied in the Load handler.
    ''' </summary>
    Public Sub New(Optional ByVal AttendDiv As String = "A")

        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        strAttendDiv = AttendDiv
    End Sub

    Private Sub frmLoad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            fnSetComboMenual(cboAttendDiv, New MyCode("연차", "F"), New MyCode("결근", "D"), New MyCode("주휴", "E"), New MyCode("유급", "G"), New MyCode("무급", "H"), New MyCode("파견", "I"), New MyCode("휴무", "J"), New MyCode("반차", "K"))
            ' Shows the outside address, then the local address in parentheses.
            txtIP.Text = fnGetIPAddressOutside() & "  (" & fnGetIPAddress() & ")"
            If strAttendDiv = "A" Then
                rdoAttendDiv_A.Checked = True
            Else
                rdoAttendDiv_B.Checked = True
            End If
            ' Set only after the radio is checked, so the CheckedChanged fired by that line is
            ' ignored until strDate has been loaded.
            blnFormLoadComplete = True
            fnUpdateInfo()
            If rdoAttendDiv_B.Checked Then
                txtAttendTime.Text = strDate.Split("/"c)(1)
            Else
                txtAttendTime.Text = strDate.Split("/"c)(0)
            End If
            ' A non-empty time means this type is already recorded, so OK is disabled to block a
            ' second save.
            If txtAttendTime.Text.Length > 0 Then
                btnOK.Enabled = False
            End If
        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Disabled at once to stop double clicks, and re-enabled on cancel and at the end of the
        ' handler.
        btnOK.Enabled = False

        If Not fnMessageBox(DF.MessageType.Question, "저장하시겠습니까?" & vbNewLine & "저장 후 수정은 본사에 문의하세요.") Then
            btnOK.Enabled = True
            Exit Sub
        End If

        ' The picker value is captured before saving and written to the work log afterwards.
        Dim strWorkContents As String = dtpAttendTime.Value.ToString
        If fnSave() Then    '저장이 성공한 경우에만 동작..
            ' blnInsert decides whether a save message or an update message is shown and logged.
            If blnInsert Then   '신규로 저장된 경우...
                DF.fnShowMsg(MessageList.Save)
                FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Insert, strWorkContents)
            Else
                DF.fnShowMsg(MessageList.Update)
                FUNC_REPORT.fnAddWorking(Me.Text, FUNC_REPORT.WorkingLogDiv.Update, strWorkContents)
            End If

            Me.DialogResult = DialogResult.OK
        End If

        btnOK.Enabled = True
    End Sub

    Public Function fnGetIdx() As Integer
        fnGetIdx = intIdx
    End Function

    Private Sub rdoAttendDiv_C_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoAttendDiv_C.CheckedChanged, rdoAttendDiv_A.CheckedChanged, rdoAttendDiv_B.CheckedChanged
        ' Ignores the events raised while Load sets the initial radio.
        If Not blnFormLoadComplete Then Exit Sub

        ' A radio switch raises this event for the button being cleared and for the one being
        ' checked; only the checked one is handled.
        If Not CType(sender, RadioButton).Checked Then
            Exit Sub
        End If

        ' The combo is usable only when radio C is selected.
        cboAttendDiv.Enabled = rdoAttendDiv_C.Checked

        If rdoAttendDiv_B.Checked Then
            ' If strDate has no slash, radio B shows an empty time.
            If strDate.Split("/"c).Length > 1 Then txtAttendTime.Text = strDate.Split("/"c)(1) Else txtAttendTime.Text = ""
        Else
            txtAttendTime.Text = strDate.Split("/"c)(0)
        End If
        If txtAttendTime.Text.Length > 0 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If
    End Sub
End Class
