''' <summary>
''' Builds WinForms DataGridView columns (text box, combo box, check box, button) and sets a grid's
''' general behavior through shared helpers. Each column helper creates its column, uses
''' DataPropertyName as both the binding and the column Name, and applies width, minimum width,
''' alignment, read-only and sort mode. It then appends the column to the grid, and a width of 0 or
''' less leaves the column invisible. The combo helper adds nothing when its DataTable is Nothing,
''' and the text box helper falls back to DataPropertyName for an empty header. fnInitGrid disables
''' automatic column generation, so only explicitly added columns appear, turns on VirtualMode, and
''' sets RowCount and the grid's Name.
''' </summary>
Public Class DF_DGV

    ''' <summary>
    ''' 그리드 컬럼에 텍스트박스 추가
    ''' </summary>
    ''' <param name="cGridView"></param>
    ''' <param name="pDataPropertyName"></param>
    ''' <param name="pHeaderText"></param>
    ''' <param name="pWith"></param>
    ''' <param name="pAlignment"></param>
    ''' <param name="pTextFormat"></param>
    ''' <param name="pReadOnly"></param>
    ''' <param name="pMaxInputLength"></param>
    ''' <param name="pMinimumWith"></param>
    ''' <param name="pAutoSizeMode"></param>
    ''' <param name="pSortMode"></param>
    ''' <remarks>
    ''' <para>2014 03 24 텍스트한도갯수*16=> pWith 에서 -2 빼줘야 크기 맞다.</para>
    ''' </remarks>
    Public Shared Sub fnColumnsAddTextBox(ByVal cGridView As DataGridView, ByVal pDataPropertyName As String, Optional ByVal pHeaderText As String = "",
                                      Optional ByVal pWith As Integer = 0, Optional ByVal pAlignment As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft,
                                      Optional ByVal pTextFormat As String = "", Optional ByVal pReadOnly As Boolean = True, Optional ByVal pMaxInputLength As Integer = 1000,
                                      Optional ByVal pMinimumWith As Integer = 20, Optional ByVal pAutoSizeMode As DataGridViewAutoSizeColumnMode = DataGridViewAutoSizeColumnMode.NotSet,
                                      Optional ByVal pSortMode As DataGridViewColumnSortMode = DataGridViewColumnSortMode.Automatic)
        Dim ccTextBox As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        If pHeaderText.Length = 0 Then pHeaderText = pDataPropertyName
        With ccTextBox
            .Width = pWith
            .MinimumWidth = pMinimumWith
            .DataPropertyName = pDataPropertyName
            .HeaderText = pHeaderText
            .Name = pDataPropertyName
            .MaxInputLength = pMaxInputLength
            .ReadOnly = pReadOnly
            .DefaultCellStyle.Format = pTextFormat
            .Resizable = DataGridViewTriState.True

            .AutoSizeMode = pAutoSizeMode
            .SortMode = pSortMode
            .DefaultCellStyle.Alignment = pAlignment
            .Visible = pWith > 0
            .Tag = New MyCode("1", pTextFormat)
            '            <Column Format> [TextBoxFormat]
            '#,##0 ;(",####0) ;"ZERO";"UNKNOW"
            '#,##0.00 ;[RED]#,##0.00 ;0.00 ;@ _t;@

        End With
        cGridView.Columns.Add(ccTextBox)
    End Sub

    ''' <summary>
    ''' 그리드 컬럼에 콤보박스 추가
    ''' </summary>
    ''' <param name="cGridView"></param>
    ''' <param name="pDataPropertyName"></param>
    ''' <param name="pHeaderText"></param>
    ''' <param name="pWith"></param>
    ''' <param name="pDataTable"></param>
    ''' <param name="pDisplayMember"></param>
    ''' <param name="pValueMember"></param>
    ''' <param name="pAlignment"></param>
    ''' <param name="pTextFormat"></param>
    ''' <param name="pReadOnly"></param>
    ''' <param name="pMinimumWith"></param>
    ''' <param name="pAutoSizeMode"></param>
    ''' <param name="pSortMode"></param>
    ''' <remarks></remarks>
    Public Shared Sub fnColumnsAddComboBox(ByVal cGridView As DataGridView, ByVal pDataPropertyName As String, ByVal pHeaderText As String,
                                       ByVal pWith As Integer, pDataTable As DataTable, ByVal pDisplayMember As String, ByVal pValueMember As String,
                                       Optional ByVal pAlignment As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft,
                                       Optional ByVal pTextFormat As String = "", Optional ByVal pReadOnly As Boolean = True,
                                       Optional ByVal pMinimumWith As Integer = 20, Optional ByVal pAutoSizeMode As DataGridViewAutoSizeColumnMode = DataGridViewAutoSizeColumnMode.NotSet,
                                       Optional ByVal pSortMode As DataGridViewColumnSortMode = DataGridViewColumnSortMode.NotSortable)
        If pDataTable Is Nothing Then Exit Sub
        Dim ccComboBox As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn()
        With ccComboBox
            .Width = pWith
            .MinimumWidth = pMinimumWith
            .AutoSizeMode = pAutoSizeMode
            .DataPropertyName = pDataPropertyName
            .HeaderText = pHeaderText
            .Name = pDataPropertyName
            .DataSource = pDataTable
            .DisplayMember = pDisplayMember
            .ValueMember = pValueMember
            .ReadOnly = pReadOnly
            .SortMode = pSortMode
            .DefaultCellStyle.Alignment = pAlignment
            .Visible = pWith > 0
        End With
        cGridView.Columns.AddRange(New DataGridViewColumn() {ccComboBox})
    End Sub

    ''' <summary>
    ''' 그리드 컬럼에 체크박스 추가
    ''' </summary>
    ''' <param name="cGridView"></param>
    ''' <param name="pDataPropertyName"></param>
    ''' <param name="pHeaderText"></param>
    ''' <param name="pWith"></param>
    ''' <param name="pTrueValue"></param>
    ''' <param name="pFalseValue"></param>
    ''' <param name="pAlignment"></param>
    ''' <param name="pTextFormat"></param>
    ''' <param name="pReadOnly"></param>
    ''' <param name="pMinimumWith"></param>
    ''' <param name="pAutoSizeMode"></param>
    ''' <param name="pSortMode"></param>
    ''' <remarks></remarks>
    Public Shared Sub fnColumnsAddCheckBox(ByVal cGridView As DataGridView, ByVal pDataPropertyName As String, ByVal pHeaderText As String, Optional ByVal pWith As Integer = 20,
                                       Optional ByVal pTrueValue As String = "", Optional ByVal pFalseValue As String = "",
                                       Optional ByVal pAlignment As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft,
                                       Optional ByVal pTextFormat As String = "", Optional ByVal pReadOnly As Boolean = False,
                                       Optional ByVal pMinimumWith As Integer = 20, Optional ByVal pAutoSizeMode As DataGridViewAutoSizeColumnMode = DataGridViewAutoSizeColumnMode.NotSet,
                                       Optional ByVal pSortMode As DataGridViewColumnSortMode = DataGridViewColumnSortMode.Automatic)
        Dim ccCheckBox As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
        With ccCheckBox
            .Width = pWith
            .MinimumWidth = pMinimumWith
            .AutoSizeMode = pAutoSizeMode
            .DataPropertyName = pDataPropertyName
            .HeaderText = pHeaderText
            .Name = pDataPropertyName

            .ThreeState = False
            .IndeterminateValue = DBNull.Value
            If pTrueValue.Length > 0 Then .TrueValue = pTrueValue
            If pFalseValue.Length > 0 Then .FalseValue = pFalseValue

            .ReadOnly = pReadOnly
            .SortMode = pSortMode
            .DefaultCellStyle.Alignment = pAlignment
            .Visible = pWith > 0
        End With
        cGridView.Columns.AddRange(New DataGridViewColumn() {ccCheckBox})
    End Sub

    ''' <summary>
    ''' 그리드 컬럼에 버튼 추가
    ''' </summary>
    ''' <param name="cGridView"></param>
    ''' <param name="pDataPropertyName"></param>
    ''' <param name="pTrueValue"></param>
    ''' <param name="pFalseValue"></param>
    ''' <param name="pHeaderText"></param>
    ''' <param name="pWith"></param>
    ''' <param name="pToolTipText"></param>
    ''' <param name="pAlignment"></param>
    ''' <param name="pTextFormat"></param>
    ''' <param name="pReadOnly"></param>
    ''' <param name="pMinimumWith"></param>
    ''' <param name="pAutoSizeMode"></param>
    ''' <param name="pSortMode"></param>
    ''' <remarks></remarks>
    Public Shared Sub fnColumnsAddButton(ByVal cGridView As DataGridView, ByVal pDataPropertyName As String, ByVal pTrueValue As String, ByVal pFalseValue As String, ByVal pHeaderText As String, ByVal pWith As Integer,
                                       Optional ByVal pToolTipText As String = "",
                                       Optional ByVal pAlignment As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft,
                                       Optional ByVal pTextFormat As String = "", Optional ByVal pReadOnly As Boolean = True, Optional ByVal pMinimumWith As Integer = 20,
                                       Optional ByVal pAutoSizeMode As DataGridViewAutoSizeColumnMode = DataGridViewAutoSizeColumnMode.NotSet,
                                       Optional ByVal pSortMode As DataGridViewColumnSortMode = DataGridViewColumnSortMode.NotSortable)
        Dim ccButton As DataGridViewButtonColumn = New DataGridViewButtonColumn()
        With ccButton
            .Width = pWith
            .MinimumWidth = pMinimumWith
            .AutoSizeMode = pAutoSizeMode
            .DataPropertyName = pDataPropertyName
            .HeaderText = pHeaderText
            .Name = pDataPropertyName
            .ToolTipText = pToolTipText
            .ReadOnly = pReadOnly
            .SortMode = pSortMode
            .DefaultCellStyle.Alignment = pAlignment
            .Visible = pWith > 0
        End With
        cGridView.Columns.AddRange(New DataGridViewColumn() {ccButton})
    End Sub


    ''' <summary>
    ''' 그리드생성 초기화
    ''' </summary>
    ''' <param name="xObj"></param>
    ''' <param name="pAllowDeleteRows"></param>
    ''' <param name="pAllowAddRows"></param>
    ''' <param name="pMultiSelected"></param>
    ''' <param name="pSelectionMode"></param>
    ''' <remarks></remarks>
    Public Shared Sub fnInitGrid(ByVal xObj As DataGridView, Optional ByVal pAllowDeleteRows As Boolean = False, Optional ByVal pAllowAddRows As Boolean = False, Optional ByVal pMultiSelected As Boolean = False, Optional ByVal pSelectionMode As DataGridViewSelectionMode = DataGridViewSelectionMode.FullRowSelect, Optional ByVal pReadOnly As Boolean = True, Optional pRowHeadersVisible As Boolean = True, Optional pDefaultRowCount As Integer = 1)
        With xObj
            .Name = "목록"

            .AllowUserToOrderColumns = False '컬럼헤더클릭시 순서변경 앞뒤변경

            .AllowUserToDeleteRows = pAllowDeleteRows '삭제가능 여부
            .AllowUserToAddRows = pAllowAddRows '행추가 가능

            '----------------------------------------------------------------
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.GradientInactiveCaption '교대 행색
            .AutoGenerateColumns = False '사용자에게 보여지는 필드만 출력
            .MultiSelect = pMultiSelected '다중행선택가능
            .SelectionMode = pSelectionMode '행전체 선택된것처럼 보여짐 (DataGridViewSelectionMode .FullRowSelect,.CellSelect,.RowHeaderSelect)

            '-----------------------------------------------------------------
            .VirtualMode = True '모드설정 - true이어야만 Value_Changing 이벤트 발생

            .ReadOnly = pReadOnly '읽기전용 여부
            .RowCount = pDefaultRowCount '행갯수
            .RowHeadersVisible = pRowHeadersVisible '첫번째 열(행헤더) 보임여부
        End With
    End Sub


End Class
