' Carries a display text plus a set of code values for list and combo entries; ToString returns
' the text, so a ComboBox shows it while the codes travel with the entry. Codes live either in two
' Hashtables built from constructor or fnCodeAdd arguments, or in a wrapped DataRow. blnDataRowTF,
' fixed by the constructor used, chooses which store every accessor reads. The shared helpers pull
' the MyCode out of a selected ListView item's Tag or a combo entry, and read or select combo
' entries by their first code or a named column.
Imports System.Windows.Forms

Public Class MyCode

    Private strText As String = ""
    ''' <summary>
    ''' Codes keyed by their position as a string: "0", "1", and so on.
    ''' </summary>
    Private aryItem As Hashtable
    ''' <summary>
    ''' Maps the Integer position to the string key in aryItem, so fnCode(0) and fnCode("0") reach
    ''' the same value.
    ''' </summary>
    Private aryItemItemIndex As Hashtable
    ''' <summary>
    ''' Set only by the DataRow constructor; in that mode both Hashtables stay Nothing, so
    ''' fnCodeTable returns Nothing.
    ''' </summary>
    Private drRow As DataRow
    Private colFore As Drawing.Color = Drawing.Color.Black
    Private colBack As Drawing.Color = Drawing.Color.White
    Private blnDataRowTF As Boolean = False

    Public Sub New()
        strText = ""
        aryItem = New Hashtable
        aryItemItemIndex = New Hashtable
    End Sub

    ''' <summary>
    ''' Numbers the arguments from zero: New("Item", 11, "X") stores 11 under "0" and "X" under "1",
    ''' with text "Item".
    ''' </summary>
    Public Sub New(ByVal Name As String, ByVal ParamArray pa() As Object)
        strText = Name
        Dim intCodeIndex As Integer = 0
        Try
            Dim obCode As Object
            blnDataRowTF = False
            aryItem = New Hashtable
            aryItemItemIndex = New Hashtable

            ' Exceptions are swallowed, leaving whatever codes were added before the failure.
            For Each obCode In pa
                aryItem.Add(intCodeIndex.ToString, obCode)
                aryItemItemIndex.Add(intCodeIndex, intCodeIndex.ToString)
                intCodeIndex = intCodeIndex + 1
            Next
        Catch ex As Exception
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Reads and writes then go straight to dr by column name or ordinal instead of to the
    ''' Hashtables.
    ''' </summary>
    Public Sub New(ByVal Name As String, ByVal dr As DataRow)
        strText = Name
        Try
            drRow = dr
            blnDataRowTF = True
        Catch ex As Exception
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Continues numbering from the current count and returns the next free position: with two
    ''' codes, adding one stores it under "2" and returns 3. In DataRow mode it adds nothing and
    ''' returns 0.
    ''' </summary>
    Public Function fnCodeAdd(ByVal ParamArray pa() As Object) As Integer
        ' Count serves as the next key because keys run contiguously from 0 in this class.
        Dim intCount As Integer = If(blnDataRowTF, 0, aryItem.Count)
        Dim obCode As Object
        If blnDataRowTF Then
        Else
            Try
                For Each obCode In pa
                    aryItem.Add(intCount.ToString, obCode)
                    aryItemItemIndex.Add(intCount, intCount.ToString)
                    intCount = intCount + 1
                Next
            Catch ex As Exception
            Finally
            End Try
        End If
        Return intCount
    End Function

    Public Property fnForeColor() As Drawing.Color
        Get
            Return colFore
        End Get
        Set(ByVal Value As Drawing.Color)
            colFore = Value
        End Set
    End Property

    Public Property fnBackColor() As Drawing.Color
        Get
            Return colBack
        End Get
        Set(ByVal Value As Drawing.Color)
            colBack = Value

        End Set
    End Property

    Public Property fnText() As String
        Get
            Return strText
        End Get
        Set(ByVal Value As String)
            strText = Value
        End Set
    End Property

    Public ReadOnly Property fnCodeTable() As Hashtable
        Get
            Return aryItem
        End Get
    End Property


    Public ReadOnly Property fnCodeRow() As DataRow
        Get
            Return drRow
        End Get
    End Property

    ''' <summary>
    ''' Hashtable mode returns Nothing for an unknown key; DataRow mode lets the row's error for an
    ''' unknown column propagate.
    ''' </summary>
    Default Public Property fnCode(ByVal strKey As String) As Object
        Get
            If blnDataRowTF = False Then
                If aryItem.ContainsKey(strKey) Then
                    Return aryItem(strKey)
                Else
                    Return Nothing
                End If
            Else
                Try
                    Return drRow(strKey)
                Catch ex As Exception
                    Throw ex
                End Try
            End If
        End Get
        Set(ByVal Value As Object)
            ' The setter only replaces existing codes and throws for a new key; fnCodeAdd is the
            ' way to add codes.
            If blnDataRowTF = False Then
                If aryItem.ContainsKey(strKey) Then
                    aryItem(strKey) = Value
                Else
                    Throw New Exception("키가 존재하지 않습니다.")
                End If
            Else
                Try
                    drRow(strKey) = Value
                Catch ex As Exception
                    Throw ex
                End Try
            End If
        End Set
    End Property

    ''' <summary>
    ''' In DataRow mode this checks for the column, not for a non-null value.
    ''' </summary>
    Public ReadOnly Property fnCodeExists(ByVal strKey As String) As Boolean
        Get
            If blnDataRowTF = True Then
                If drRow.Table.Columns.Contains(strKey) Then
                    Return True
                Else
                    Return False
                End If
            Else
                If aryItem.ContainsKey(strKey) Then
                    Return True
                Else
                    Return False
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Integer arguments pick this overload, so mcCode(0) is a position. In DataRow mode it is the
    ''' column ordinal, and an out-of-range ordinal throws; Hashtable mode returns Nothing for an
    ''' unknown position.
    ''' </summary>
    Default Public Property fnCode(ByVal intIndex As Integer) As Object
        Get
            If blnDataRowTF = False Then
                If aryItemItemIndex.ContainsKey(intIndex) Then
                    Return aryItem(aryItemItemIndex(intIndex))
                Else
                    Return Nothing
                End If
            Else
                Return drRow(intIndex)
            End If

        End Get
        Set(ByVal Value As Object)
            If blnDataRowTF = False Then
                If aryItemItemIndex.ContainsKey(intIndex) Then
                    aryItem(aryItemItemIndex(intIndex)) = Value
                Else
                    Throw New Exception("인덱스의 범위가 벗어났습니다.")
                End If
            Else
                Try
                    drRow(intIndex) = Value
                Catch ex As Exception
                    Throw ex
                End Try
            End If
        End Set
    End Property

    ''' <summary>
    ''' The codes read by name or position under the names the SMS and notice forms use (fnCode).
    ''' </summary>
    Public ReadOnly Property Item(ByVal strKey As String) As Object
        Get
            Return fnCode(strKey)
        End Get
    End Property

    Public ReadOnly Property Item(ByVal intIndex As Integer) As Object
        Get
            Return fnCode(intIndex)
        End Get
    End Property

    Public ReadOnly Property Rcodes(ByVal intIndex As Integer) As Object
        Get
            Return fnCode(intIndex)
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return strText
    End Function

    'Shared

    Public Shared Function fnIsMyCode(ByVal obItem As Object) As Boolean
        ' Matches by type name, so Nothing (named "Nothing") and any subclass of MyCode give
        ' False.
        If TypeName(obItem).ToUpper = "MYCODE" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Shared Function fnCtype(ByVal obItem As Object) As MyCode
        If TypeName(obItem).ToUpper = "MYCODE" Then
            Return CType(obItem, MyCode)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Uses the first selected item's Tag; with no selection or a non-MyCode Tag the result is
    ''' Nothing.
    ''' </summary>
    Public Shared Function fnCtype(ByVal lvList As ListView) As MyCode
        If lvList.SelectedItems.Count = 0 Then Return Nothing
        If TypeName(lvList.SelectedItems(0).Tag).ToUpper = "MYCODE" Then
            Return CType(lvList.SelectedItems(0).Tag, MyCode)
        Else
            Return Nothing
        End If
    End Function

    Public Shared Function fnCtype(ByVal cboCombo As ComboBox) As MyCode
        ' An index of -1 means no selection.
        If cboCombo.SelectedIndex < 0 Then Return Nothing
        If TypeName(cboCombo.SelectedItem).ToUpper = "MYCODE" Then
            Return CType(cboCombo.SelectedItem, MyCode)
        Else
            Return Nothing
        End If
    End Function

    Public Shared Function fnGetComboValue(ByVal cboTarget As ComboBox) As String
        Return fnGetComboValue(cboTarget, "")
    End Function

    ''' <summary>
    ''' Returns the first code of the selected entry as text; an empty list or no selection gives
    ''' strDefault.
    ''' </summary>
    Public Shared Function fnGetComboValue(ByVal cboTarget As ComboBox, ByVal strDefault As String) As String
        Dim strValue As String
        If cboTarget.Items.Count = 0 Then Return strDefault
        If cboTarget.SelectedItem Is Nothing Then
            Return strDefault
        Else
            strValue = MyCode.fnCtype(cboTarget.SelectedItem).fnCode(0).ToString
        End If
        Return strValue
    End Function
    ''' <summary>
    ''' Returns the selected entry's display text, but "" when its first code is empty or "0", so
    ''' such an entry counts as no choice.
    ''' </summary>
    Public Shared Function fnGetComboTextValue(ByVal cboTarget As ComboBox) As String
        Dim strValue As String
        If cboTarget.Items.Count = 0 Then Return ""
        If cboTarget.SelectedItem Is Nothing Then
            Return ""
        Else
            strValue = ""
            strValue = MyCode.fnCtype(cboTarget.SelectedItem).fnCode(0).ToString
            If strValue.Length = 0 Or strValue = "0" Then
                strValue = ""
            Else
                strValue = MyCode.fnCtype(cboTarget.SelectedItem).fnText
            End If
        End If
        Return strValue
    End Function

    ''' <summary>
    ''' Selects the first entry whose first code, or the code under strColumnName, equals strKey;
    ''' with no match the selection is left as it was.
    ''' </summary>
    Public Shared Sub fnSetComboValue(ByVal cboTarget As ComboBox, ByVal strKey As String, Optional ByVal strColumnName As String = "")
        Try
            Dim intIndex As Integer
            Dim blnIsNumeric As Boolean = False
            Dim mcCode As MyCode
            If IsNumeric(strKey) Then blnIsNumeric = True
            For intIndex = 0 To cboTarget.Items.Count - 1
                mcCode = MyCode.fnCtype(cboTarget.Items(intIndex))
                ' When both sides are numeric they are compared as Decimal, so "007" matches 7;
                ' otherwise the ToString texts must match exactly.
                If blnIsNumeric And IsNumeric(If(strColumnName.Length = 0, mcCode(0), mcCode(strColumnName))) Then
                    If strColumnName.Length = 0 Then
                        If CType(mcCode(0), Decimal) = CType(strKey, Decimal) Then
                            cboTarget.SelectedIndex = intIndex
                            Exit For
                        End If
                    Else
                        If CType(mcCode(strColumnName), Decimal) = CType(strKey, Decimal) Then
                            cboTarget.SelectedIndex = intIndex
                            Exit For
                        End If
                    End If
                Else
                    If strColumnName.Length = 0 Then
                        If mcCode(0).ToString = strKey Then
                            cboTarget.SelectedIndex = intIndex
                            Exit For
                        End If
                    Else
                        If mcCode(strColumnName).ToString = strKey Then
                            cboTarget.SelectedIndex = intIndex
                            Exit For
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any error on any entry, such as an entry that is not a MyCode or a column the row
            ' lacks, falls back to selecting the first entry.
            If cboTarget.Items.Count > 0 Then cboTarget.SelectedIndex = 0
        End Try
    End Sub

End Class
