''' <summary>
''' A dialog where the user picks a label-sheet preset or types six layout values (start X/Y, label
''' width/height, horizontal/vertical gap), and it draws a numbered grid of preview labels on
''' pnPreview. Changing the preset or any of the six boxes calls fnUpdatePreView, which first asks
''' fnCalculateCount how many columns and rows fit in the panel and writes those counts back into
''' the count boxes. blnFormLoadComplete gates both methods, so nothing is computed while the combo
''' is being filled or while a preset is copying its values in one at a time. OK needs a positive
''' total. It saves the preset index, and for the user-defined entry also the six values, to
''' My.Settings. The caller then reads the layout through the read-only properties.
''' </summary>
Public Class frmLabelPrint

    Friend dtDataTable As New DataTable

    ''' <summary>
    ''' 로드완료 체크
    ''' </summary>
    ''' <remarks></remarks>
    Friend blnFormLoadComplete As Boolean = False

    ''' <summary>
    ''' 행 인덱스
    ''' </summary>
    ''' <remarks></remarks>
    Friend intIdx As Integer = 0

    ''' <summary>
    ''' 입력모드 체크
    ''' </summary>
    ''' <remarks></remarks>
    Friend blnInsert As Boolean = True

    Private dsFormSize As New DataSet("FormConfig")

    '파일명
    Dim XmlFileName As String = Application.StartupPath & "\XML\FormSize.xml"


    ''' <summary>
    ''' Rebuilds the preview only when fnCalculateCount succeeds. If it fails, the labels from the
    ''' last good layout stay on screen.
    ''' </summary>
    Private Sub fnUpdatePreView()

        If blnFormLoadComplete = False Then Exit Sub
        If fnCalculateCount() = False Then Exit Sub

        ' Any exception ends the rebuild without a message, and the labels added up to that point
        ' stay in the panel.
        Try

            ' Removing from the last index down keeps each remaining index valid as the collection
            ' shrinks.
            For i As Integer = pnPreview.Controls.Count - 1 To 0 Step -1
                pnPreview.Controls.RemoveAt(i)
            Next


            For j As Integer = 0 To txtCountHeight.fnMoneyValue - 1
                For i As Integer = 0 To txtCountWidth.fnMoneyValue - 1
                    Dim lblPreview As New Label
                    pnPreview.Controls.Add(lblPreview)

                    With lblPreview

                        .AutoSize = False
                        ' Labels are numbered row by row. With 10 columns, row j=1, column i=0
                        ' gets 1*10+0+1 = 11.
                        .Text = j * txtCountWidth.fnMoneyValue + i + 1
                        .TextAlign = ContentAlignment.MiddleCenter
                        .BorderStyle = BorderStyle.FixedSingle

                        .Size = New System.Drawing.Size(txtSizeWidth.fnMoneyValue, txtSizeHeight.fnMoneyValue)
                        ' Each cell steps by size plus gap. With X=20, width 32 and gap 3, column
                        ' i=2 starts at 20 + 35*2 = 90.
                        .Location = New Point(txtLocationX.fnMoneyValue + (txtSizeWidth.fnMoneyValue + txtGapWidth.fnMoneyValue) * i, txtLocationY.fnMoneyValue + (txtSizeHeight.fnMoneyValue + txtGapHeight.fnMoneyValue) * j)

                    End With
                Next
            Next

        Catch ex As Exception

        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Derives the column, row and total counts and stores them in the count boxes. Returns True
    ''' only when both column and row counts are positive, which is what lets the preview be drawn.
    ''' </summary>
    Private Function fnCalculateCount() As Boolean

        If blnFormLoadComplete = False Then Return False

        ' A zero size returns before the division, with the total at 0 so that OK refuses it.
        If txtSizeWidth.fnMoneyValue = 0 Or txtSizeHeight.fnMoneyValue = 0 Then
            txtCountAll.fnSetMoneyValue = 0
            Return False
        End If

        ' The total stays 0 until both counts are found, so OK refuses a sheet on which no label fits.
        txtCountAll.fnSetMoneyValue = 0

        ' Int floors the result, and each label's trailing gap is counted. A 400-wide panel with
        ' X=20, width 32 and gap 3 gives Int(380/35) = 10 columns.
        txtCountWidth.fnSetMoneyValue = Int(((pnPreview.Size.Width) - txtLocationX.fnMoneyValue) / (txtSizeWidth.fnMoneyValue + txtGapWidth.fnMoneyValue))

        '가로 행수가 0 이 하면 라벨 만들수 없음
        If txtCountWidth.fnMoneyValue <= 0 Then
            ' A start X beyond the panel width makes the quotient negative. Clamping to 0 keeps
            ' the box from showing a negative count.
            txtCountWidth.fnSetMoneyValue = 0
            Return False
        End If

        '세로 행수 계산
        txtCountHeight.fnSetMoneyValue = Int(((pnPreview.Size.Height) - txtLocationY.fnMoneyValue - 10) / (txtSizeHeight.fnMoneyValue + txtGapHeight.fnMoneyValue))
        '세로 행수가 0 이 하면 라벨 만들수 없음
        If txtCountHeight.fnMoneyValue <= 0 Then
            txtCountHeight.fnSetMoneyValue = 0
            Return False
        End If

        '총 행수
        txtCountAll.fnSetMoneyValue = txtCountHeight.fnMoneyValue * txtCountWidth.fnMoneyValue

        Return True

    End Function

    ''' <summary>
    ''' 라벨지 콤보박스 설정
    ''' </summary>
    ''' <param name = "cboTarget"></param>
    ''' <remarks></remarks>
    Private Sub fnSetComboLabel(ByVal cboTarget As ComboBox)

        Try

            Dim strUserInfo As String = My.Settings.SET_LablePrint_String

            '첫번째는 소스에 만들어질 사용자정의 
            '사용자 환경파일에서 읽어옴 만약 값이 없으면 기본값을 설정해준다
            If strUserInfo.Split(",").Length > 5 Then
                ' Uses the stored comma string only when it has at least six fields. A field that
                ' is not a number makes CType throw, and the catch then skips the remaining
                ' presets.
                cboTarget.Items.Add(New MyCode("사용자정의", CType(strUserInfo.Split(",")(0), Single), CType(strUserInfo.Split(",")(1), Single), CType(strUserInfo.Split(",")(2), Single), CType(strUserInfo.Split(",")(3), Single), CType(strUserInfo.Split(",")(4), Single), CType(strUserInfo.Split(",")(5), Single)))
            Else
                cboTarget.Items.Add(New MyCode("사용자정의", 20.0F, 17.0F, 32.0F, 8.0F, 3.0F, 3.0F))
            End If

            strUserInfo = Nothing

            cboTarget.Items.Add(New MyCode("애니라벨 V3430", 20.0F, 17.0F, 32.0F, 8.0F, 3.0F, 3.0F))
            cboTarget.Items.Add(New MyCode("아이라벨 427", 5.0F, 8.8F, 98.8F, 40.0F, 2.4F, 0.0F))
            cboTarget.Items.Add(New MyCode("아이라벨 429", 5.0F, 14.0F, 99.8F, 29.89F, 0.4F, 0.0F))

        Catch ex As Exception

        Finally

        End Try

    End Sub


    ''' <summary>
    ''' Order matters here. The combo is filled while the flag is still False, then the flag is set,
    ''' so the SelectedIndex assignment below fires SelectedIndexChanged with the flag True. That
    ''' handler copies the preset values in and draws the first preview.
    ''' </summary>
    Private Sub frmLabelPrint_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load


        '라벨지 설정
        fnSetComboLabel(cboLabel)

        '리스트 로드작업이 완료됨
        blnFormLoadComplete = True


        cboLabel.SelectedIndex = My.Settings.SET_LabelPrint_Index


        '사용자정의의 경우 사용자 설정값에서 라벨 사이즈 값을 읽어옴
        If My.Settings.SET_LablePrint_String.Split(",").Length > 5 And cboLabel.SelectedIndex = 0 Then
            Dim strLabelInfo As String = My.Settings.SET_LablePrint_String
            txtLocationX.fnSetMoneyValue = strLabelInfo.Split(",")(0)
            txtLocationY.fnSetMoneyValue = strLabelInfo.Split(",")(1)
            txtSizeWidth.fnSetMoneyValue = strLabelInfo.Split(",")(2)
            txtSizeHeight.fnSetMoneyValue = strLabelInfo.Split(",")(3)
            txtGapWidth.fnSetMoneyValue = strLabelInfo.Split(",")(4)
            txtGapHeight.fnSetMoneyValue = strLabelInfo.Split(",")(5)
            strLabelInfo = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Clearing the flag while the six values are copied stops each TextChanged from recalculating
    ''' with a mix of old and new values. A single refresh runs after all six are set.
    ''' </summary>
    Private Sub cboLabel_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboLabel.SelectedIndexChanged

        If blnFormLoadComplete = False Then Exit Sub
        blnFormLoadComplete = False

        txtLocationX.fnSetMoneyValue = MyCode.fnCtype(cboLabel)(0)
        txtLocationY.fnSetMoneyValue = MyCode.fnCtype(cboLabel)(1)
        txtSizeWidth.fnSetMoneyValue = MyCode.fnCtype(cboLabel)(2)
        txtSizeHeight.fnSetMoneyValue = MyCode.fnCtype(cboLabel)(3)
        txtGapWidth.fnSetMoneyValue = MyCode.fnCtype(cboLabel)(4)
        txtGapHeight.fnSetMoneyValue = MyCode.fnCtype(cboLabel)(5)

        blnFormLoadComplete = True

        fnUpdatePreView()

    End Sub

    ''' <summary>
    ''' One handler covers all six layout boxes, so any edit redraws the whole grid.
    ''' </summary>
    Private Sub txtLocationX_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtLocationX.TextChanged, txtLocationY.TextChanged, txtSizeWidth.TextChanged, txtSizeHeight.TextChanged, txtGapWidth.TextChanged, txtGapHeight.TextChanged
        fnUpdatePreView()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click

        ' The total is 0 whenever fnCalculateCount failed, so this blocks accepting a layout with
        ' no labels.
        If txtCountAll.fnMoneyValue <= 0 Then
            Call mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcExclamation, "수치를 확인하세요.")
            Exit Sub
        End If

        ' Only the user-defined entry writes its values back, so choosing a fixed preset never
        ' overwrites the stored custom layout. The index is saved in every case.
        If cboLabel.Text = "사용자정의" Then
            My.Settings.SET_LablePrint_String = txtLocationX.fnMoneyValue & "," & txtLocationY.fnMoneyValue & "," & txtSizeWidth.fnMoneyValue & "," & txtSizeHeight.fnMoneyValue & "," & txtGapWidth.fnMoneyValue & "," & txtGapHeight.fnMoneyValue
        End If
        My.Settings.SET_LabelPrint_Index = cboLabel.SelectedIndex
        My.Settings.Save()

        ' Setting DialogResult on a form shown with ShowDialog closes it and returns OK to the
        ' caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub


    ''' <summary>
    ''' 라벨 사이즈 가로
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property fnGetSizeWidth() As Single
        Get
            Return Me.txtSizeWidth.fnMoneyValue
        End Get
    End Property

    ''' <summary>
    ''' 라벨 사이즈 세로
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property fnGetSizeHeight() As Single
        Get
            Return Me.txtSizeHeight.fnMoneyValue
        End Get
    End Property

    ''' <summary>
    ''' 라벨 간격 가로
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property fnGetGapWidth() As Single
        Get
            Return Me.txtGapWidth.fnMoneyValue
        End Get
    End Property

    ''' <summary>
    ''' 라벨 간격 세로
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property fnGetGapHeight() As Single
        Get
            Return Me.txtGapHeight.fnMoneyValue
        End Get
    End Property

    ''' <summary>
    ''' 시작 X좌표
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property fnGetLocationX() As Single
        Get
            Return Me.txtLocationX.fnMoneyValue
        End Get
    End Property

    ''' <summary>
    ''' 시작 Y좌표
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property fnGetLocationY() As Single
        Get
            Return Me.txtLocationY.fnMoneyValue
        End Get
    End Property

    ''' <summary>
    ''' 개수(가로)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property fnGetCountWidth() As Single
        Get
            Return Me.txtCountWidth.fnMoneyValue
        End Get
    End Property

    ''' <summary>
    ''' 개수(세로)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property fnGetCountHeight() As Single
        Get
            Return Me.txtCountHeight.fnMoneyValue
        End Get
    End Property

    ''' <summary>
    ''' Turns the 1-based start number the user typed into a zero-based index. Entering 1 gives 0.
    ''' </summary>
    Public ReadOnly Property fnGetStrartIndex() As Integer
        Get
            Return Me.txtStartCount.fnMoneyValue - 1
        End Get
    End Property


End Class
