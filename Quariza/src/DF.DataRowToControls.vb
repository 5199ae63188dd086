' Copies values between a DataRow and WinForms controls, or turns control values into
' SqlParameters, by matching each control's name to a column. A control name is a three-letter
' prefix followed by the column name, so txtNAME maps to column NAME and parameter @NAME. Radio
' buttons also carry their value after an underscore, as in rdoPAY_CASH. Every overload has two
' modes: a non-Nothing row fills the control and returns Nothing, while a Nothing row reads the
' control and returns one SqlParameter. The Panel overload walks a panel's child controls and
' routes each one through the Object overload, which picks the typed overload from the control's
' runtime class name.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Web
Imports GCMProgramings

Imports System.Security.Cryptography

Partial Public Class DF
    ''' <summary>
    ''' For a Nothing row this overload only handles panels whose name starts with "rdo", and it
    ''' returns their radio group as one parameter; any other panel returns Nothing. For a row it
    ''' fills every eligible child and discards the per-control results. A panel name shorter than
    ''' three characters throws, and the exception is rewrapped below.
    ''' </summary>
    Public Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal pnTarget As System.Windows.Forms.Panel, ByVal ParamArray strExeptName As String()) As SqlParameter
        Dim Except As Boolean = False
        Try
            If dritem Is Nothing Then
                ' Every child of an "rdo" panel must be a RadioButton, because each child is
                ' assigned into a RadioButton array.
                If pnTarget.Name.Substring(0, 3) = "rdo" Then
                    Dim rdoTarget(pnTarget.Controls.Count - 1) As RadioButton
                    For i As Integer = 0 To pnTarget.Controls.Count - 1
                        rdoTarget(i) = pnTarget.Controls(i)
                    Next
                    ' The array binds straight to the RadioButton ParamArray overload, so the
                    ' whole panel is read as one group and the parameter name comes from its first
                    ' child.
                    Return fnSetTextFromDataRow(Nothing, rdoTarget)
                End If
            Else
                For Each ctlTarget As Control In pnTarget.Controls
                    ' Names passed in strExeptName are compared case-sensitively against each
                    ' child's full name, prefix included, and a matching child is skipped.
                    For Each ctlName As String In strExeptName
                        If ctlTarget.Name = ctlName Then
                            Except = True
                            Exit For
                        End If
                    Next
                    If Except = False Then
                        ' Names shorter than three characters are skipped here, so the Substring
                        ' calls below cannot fail on them.
                        If ctlTarget.Name.Length >= 3 Then
                            Select Case ctlTarget.Name.Substring(0, 3)
                                Case "lbl", "txt", "cbo", "chk", "rdo", "clr", "dtp"
                                    ' The child is typed as Control, so it reaches the Object
                                    ' overload. A nested Panel whose name starts with one of these
                                    ' prefixes reaches the "PANEL" case there and is filled
                                    ' recursively, with no exclusions.
                                    fnSetTextFromDataRow(dritem, ctlTarget)
                            End Select
                        End If
                    End If
                    ' The flag is reset for each child so that an excluded sibling does not hide
                    ' the controls after it.
                    Except = False
                Next
            End If
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & pnTarget.Name, ex)
        Finally
        End Try
        ' This path returns Nothing in fill mode, and also for a non-"rdo" panel in parameter
        ' mode.
        Return Nothing
    End Function

    ''' <summary>
    ''' ctlTarget is Object, so Name and other members are late-bound. When a row is given, controls
    ''' whose derived column is absent return Nothing before any type dispatch, so unknown controls
    ''' are skipped silently.
    ''' </summary>
    Public Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal ctlTarget As Object) As SqlParameter
        Try
            If Not dritem Is Nothing Then
                If dritem.Table.Columns.Contains((ctlTarget.Name.Substring(3, ctlTarget.Name.Length - 3)).ToString) = False Then
                    'EX : rdoCLASS_MODEL_NEW : substring -> rdo , rdoCLASS_MODEL_USED : substring ->rdo
                    If ctlTarget.Name.substring(0, 3) = "rdo" Then
                        ' Trace: for rdoPAY_CASH, "PAY_CASH" is not a column, so "PAY" is tested
                        ' instead, which matches the column the RadioButton overload reads.
                        If dritem.Table.Columns.Contains((ctlTarget.Name.Substring(3, ctlTarget.Name.Length - 3)).ToString.Split("_")(0)) = False Then
                            Return Nothing
                        End If
                    Else
                        Return Nothing
                    End If
                End If
            End If
            ' Type.Name carries no namespace, so the split leaves the simple class name
            ' uppercased. Only exact class names match below; a subclass with its own name falls
            ' through and returns Nothing.
            Dim strType As String = ctlTarget.GetType().Name.ToUpper().Split(".")(ctlTarget.GetType().Name.ToUpper().Split(".").Length - 1)

            ' Each CType fixes the control's static type, so the call binds to that type's
            ' overload instead of recursing into this one.
            Select Case strType
                Case "TEXTBOX"
                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, TextBox))
                Case "VISTABOX"
                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, VistaBox))
                Case "NUMERICUPDOWN"
                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, NumericUpDown))
                Case "LABEL"
                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, Label))
                Case "CHECKBOX"
                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, CheckBox))
                Case "PRIVINIXPHONEVALUE"
                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, PriviNixPhoneValue))
                Case "PRIVINIXEMAILVALUE"
                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, PriviNixEmailValue))
                Case "PRIVINIXCOLORSELECTER2"
                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, PriviNixColorSelecter2))
                Case "COMBOBOX"
                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, ComboBox))
                Case "VISTACOMBO"
                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, VistaCombo))
                Case "DATETIMEPICKER"
                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, DateTimePicker))
                Case "RADIOBUTTON"
                    ' A single button becomes a one-element array. In parameter mode it yields its
                    ' own value segment when checked, and "" when not.
                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, RadioButton))
                Case "PANEL"
                    ' This re-enters the Panel overload with no exclusions, so a nested panel is
                    ' walked the same way.
                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, Panel))
                Case "VISTAFLATPANEL"
                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, VistaFlatPanel))
            End Select
        Catch ex As Exception
            ' Each nesting level adds its own message and control name, so an error in a nested
            ' control shows the whole chain of names.
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & ctlTarget.Name, ex)
        Finally

        End Try


        ' Reached for unrecognised control types and for parameter mode on any type not listed
        ' above.
        Return Nothing
    End Function
    ''' <summary>一般テキストボックスからDataRowへ代入</summary>
    ''' <param name="dritem">DataRowオブジェクト</param>
    ''' <param name="txtTarget">TextBoxオブジェクト</param>
    ''' <returns>SqlParameterオブジェクト, DataRow指定時はNothing戻し。</returns>
    ''' <remarks>Control.Nameの4文字目～が列名に対応で代入</remarks>
    Public Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal txtTarget As TextBox) As SqlParameter
        Try

            If Not dritem Is Nothing Then
                ' Unlike most overloads here, a missing column leaves the text unchanged instead
                ' of throwing.
                If dritem.Table.Columns.Contains(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3)) Then
                    ' DBNull converts to "" through ToString, which clears the box.
                    txtTarget.Text = dritem(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3)).ToString
                End If
                Return Nothing
            Else
                ' The parameter always carries a String, even when the column is numeric;
                ' converting it is left to SQL Server.
                Return New SqlParameter("@" & txtTarget.Name.Substring(3, txtTarget.Name.Length - 3), txtTarget.Text)
            End If

        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & txtTarget.Name, ex)
        Finally

        End Try

    End Function
    ''' <summary>AKingテキストボックスからDataRowへ代入</summary>
    ''' <param name="dritem">DataRowオブジェクト</param>
    ''' <param name="txtTarget">テキストボックスオブジェクト</param>
    ''' <returns>SqlParameterオブジェクト, DataRow指定時はNothing戻し。</returns>
    ''' <remarks>Control.Nameの4文字目～が列名に対応で代入</remarks>
    Public Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal txtTarget As VistaBox) As SqlParameter
        Try
            If Not dritem Is Nothing Then

                ' There is no column check here, so a missing column makes the DataRow indexer
                ' throw, and the exception is wrapped below.
                Dim StrTemp As String = dritem(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3)).ToString
                ' Numeric boxes with auto-comma receive the value through fnSetMoneyValue, but
                ' only if the column text is numeric. Anything else, including DBNull as "", falls
                ' through to plain Text assignment.
                If txtTarget.fnInputNumber = True And txtTarget.fnInputAutoComma = True And IsNumeric(StrTemp) Then
                    txtTarget.fnSetMoneyValue = StrTemp
                Else
                    ' DBNull is not DateTime, so a null date column takes the Else branch and
                    ' becomes an empty string.
                    If dritem(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3)).GetType Is GetType(System.DateTime) Then
                        txtTarget.Text = fnFormatDate(CDate(dritem(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3))))
                    Else
                        txtTarget.Text = StrTemp
                    End If
                End If
                Return Nothing
            Else
                ' The same two flags that select money formatting on fill also select fnMoneyValue
                ' over Text when saving, which keeps both directions symmetric.
                If txtTarget.fnInputNumber = True And txtTarget.fnInputAutoComma = True Then
                    Return New SqlParameter("@" & txtTarget.Name.Substring(3, txtTarget.Name.Length - 3), txtTarget.fnMoneyValue)
                Else
                    Return New SqlParameter("@" & txtTarget.Name.Substring(3, txtTarget.Name.Length - 3), txtTarget.Text)
                End If

            End If

        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & txtTarget.Name, ex)
        Finally

        End Try

    End Function
    ''' <summary>一般テキストボックスからDataRowへ代入</summary>
    ''' <param name="dritem">DataRowオブジェクト</param>
    ''' <param name="txtTarget">NumericUpDownオブジェクト</param>
    ''' <returns>SqlParameterオブジェクト, DataRow指定時はNothing戻し。</returns>
    ''' <remarks>Control.Nameの4文字目～が列名に対応で代入</remarks>
    Public Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal txtTarget As NumericUpDown) As SqlParameter
        Try

            If Not dritem Is Nothing Then
                ' CDec throws on DBNull, and setting Value outside the control's Minimum and
                ' Maximum throws ArgumentOutOfRangeException. Both are wrapped below.
                txtTarget.Value = CDec(dritem(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3)))
                Return Nothing
            Else
                ' The parameter value is the control's Decimal Value.
                Return New SqlParameter("@" & txtTarget.Name.Substring(3, txtTarget.Name.Length - 3), txtTarget.Value)
            End If

        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & txtTarget.Name, ex)
        Finally

        End Try

    End Function
    ''' <summary>Labelからデータベースへ代入</summary>
    ''' <param name="dritem">DataRowオブジェクト</param>
    ''' <param name="txtTarget">Labelオブジェクト</param>
    ''' <returns>SqlParameterオブジェクト, DataRow指定時はNothing戻し。</returns>
    ''' <remarks>Control.Nameの4文字目～が列名に対応で代入</remarks>
    Public Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal txtTarget As Label) As SqlParameter
        Try

            If Not dritem Is Nothing Then
                ' No column check: a missing column throws. DBNull shows as an empty label.
                txtTarget.Text = dritem(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3)).ToString
                Return Nothing
            Else
                Return New SqlParameter("@" & txtTarget.Name.Substring(3, txtTarget.Name.Length - 3), txtTarget.Text)
            End If

        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & txtTarget.Name, ex)
        Finally

        End Try
    End Function
    ''' <summary>RadioButtonからDataRowへ代入</summary>
    ''' <param name="dritem">DataRowオブジェクト</param>
    ''' <param name="rdoTarget">RadioButtonオブジェクト</param>
    ''' <returns>SqlParameterオブジェクト, DataRow指定時はNothing戻し。</returns>
    ''' <remarks>Control.Nameで対応列と値を含む("_"で分割) オプションのValueパラメーターは、値を数値で設定することもできます。</remarks>
    Public Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal ParamArray rdoTarget() As RadioButton) As SqlParameter
        ' The column comes from the text before the first underscore minus its prefix, and the
        ' value from the text between the first and second underscore. Each button's name must
        ' contain an underscore, or indexing (1) throws.
        Dim strValue As String = ""
        Dim orbool As Boolean = False
        Dim orValue As Boolean = False
        Try


            If Not dritem Is Nothing Then
                For Each rdoSet As RadioButton In rdoTarget
                    ' The comparison is case-insensitive on strings. Trace: column PAY = "cash"
                    ' with buttons rdoPAY_CARD and rdoPAY_CASH sets CARD to False, then CASH to
                    ' True, and the loop stops.
                    rdoSet.Checked = (dritem(rdoSet.Name.Split("_")(0).Substring(3, rdoSet.Name.Split("_")(0).Length - 3)).ToString.ToUpper = rdoSet.Name.Split("_")(1).ToUpper)
                    If rdoSet.Checked = True Then
                        ' Buttons after the first match are not visited, so their Checked state is
                        ' left as it was.
                        Exit For
                    End If
                Next
                Return Nothing
            Else

                ' The first checked button wins. Its value segment "TRUE" or "FALSE", in any case,
                ' becomes a Boolean; any other segment stays a String, and "" is used when none is
                ' checked.
                For Each rdoSet As RadioButton In rdoTarget
                    If rdoSet.Checked Then
                        strValue = rdoSet.Name.Split("_")(1)
                        If strValue.ToUpper = "TRUE" Then
                            orbool = True
                            orValue = True
                        ElseIf strValue.ToUpper = "FALSE" Then
                            orbool = True
                            orValue = False
                        End If
                        Exit For
                    End If
                Next
                If orbool Then
                    ' The parameter name is taken from the first button only, so every button
                    ' passed in must share the same column segment.
                    Return New SqlParameter("@" & rdoTarget(0).Name.Split("_")(0).Substring(3, rdoTarget(0).Name.Split("_")(0).Length - 3), orValue)
                Else
                    Return New SqlParameter("@" & rdoTarget(0).Name.Split("_")(0).Substring(3, rdoTarget(0).Name.Split("_")(0).Length - 3), strValue)
                End If

            End If

        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & rdoTarget(0).Name, ex)
        Finally

        End Try
    End Function

    ''' <summary>RadioButtonの選択Value値を取得します</summary>
    ''' <param name="rdoTarget">RadioButtonオブジェクト</param>
    ''' <remarks>Control.Nameで対応列と値を含む("_"で分割) オプションのValueパラメーターは、値を数値で設定することもできます。</remarks>
    Public Shared Function fnGetRadioValue(ByVal ParamArray rdoTarget() As RadioButton)
        ' The return type is undeclared, so the result is an Object: a Boolean for TRUE or FALSE
        ' segments, otherwise the segment String, or "" when nothing is checked.
        Dim strValue As String = ""
        Dim orbool As Boolean = False
        Dim orValue As Boolean = False
        Try



            For Each rdoSet As RadioButton In rdoTarget
                If rdoSet.Checked Then
                    strValue = rdoSet.Name.Split("_")(1)
                    If strValue.ToUpper = "TRUE" Then
                        orbool = True
                        orValue = True
                    ElseIf strValue.ToUpper = "FALSE" Then
                        orbool = True
                        orValue = False
                    End If
                    Exit For
                End If
            Next
            If orbool Then
                Return orValue
            Else
                Return strValue
            End If


        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & rdoTarget(0).Name, ex)
        Finally

        End Try
    End Function

    ''' <summary>パネル内に存在するRadioButtonの選択Value値を取得します</summary>
    ''' <param name="rdoTarget">Paneloオブジェクト</param>
    ''' <remarks>Control.Nameで対応列と値を含む("_"で分割) オプションのValueパラメーターは、値を数値で設定することもできます。</remarks>
    Public Shared Function fnGetRadioValue(ByVal rdoTarget As System.Windows.Forms.Panel)
        ' The same value rule is applied to the panel's children in Controls order.
        ' Non-RadioButton children are ignored.
        Dim strValue As String = ""
        Dim orbool As Boolean = False
        Dim orValue As Boolean = False
        Try


            For Each ctlItem As Control In rdoTarget.Controls
                Dim ctl As RadioButton = TryCast(ctlItem, RadioButton)
                ' TryCast accepts subclasses, but the class-name test then limits matching to the
                ' exact RadioButton class.
                If ctl IsNot Nothing AndAlso ctl.GetType().Name.ToUpper().Split(".")(ctl.GetType().Name.ToUpper().Split(".").Length - 1) = "RADIOBUTTON" Then
                    ' Buttons without an underscore are skipped here, so unlike the array overload
                    ' they cannot throw.
                    If ctl.Name.Split("_").Length >= 2 Then
                        If ctl.Checked Then
                            strValue = ctl.Name.Split("_")(1)
                            If strValue.ToUpper = "TRUE" Then
                                orbool = True
                                orValue = True
                            ElseIf strValue.ToUpper = "FALSE" Then
                                orbool = True
                                orValue = False
                            End If
                            Exit For
                        End If
                    End If
                End If
            Next

            If orbool Then
                Return orValue
            Else
                Return strValue
            End If

        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & rdoTarget.Name, ex)
        Finally

        End Try
    End Function
    ''' <summary>RadioButtonの選択Value値を設定します</summary>
    ''' <param name="strValue">設定したい値</param>
    ''' <param name="rdoTarget">RadioButtonオブジェクト</param>
    ''' <remarks>Control.Nameで対応列と値を含む("_"で分割) オプションのValueパラメーターは、値を数値で設定することもできます。</remarks>
    Public Shared Sub fnSetRadioValue(ByVal strValue As String, ByVal ParamArray rdoTarget() As RadioButton)
        ' The match is case-sensitive and exact on the segment after the first underscore. With no
        ' match nothing is changed, and only the matching button is set by this loop.
        Try

            For Each ctl As RadioButton In rdoTarget
                If strValue = ctl.Name.Split("_")(1) Then
                    ctl.Checked = True
                    Exit For
                End If
            Next

        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & rdoTarget(0).Name, ex)
        Finally

        End Try
    End Sub

    ''' <summary>パネル内に存在するRadioButtonの選択Value値を設定します</summary>
    ''' <param name="strValue">設定したい値</param>
    ''' <param name="rdoTarget">Paneloオブジェクト</param>
    ''' <remarks>Control.Nameで対応列と値を含む("_"で分割) オプションのValueパラメーターは、値を数値で設定することもできます。</remarks>
    Public Shared Sub fnSetRadioValue(ByVal strValue As String, ByVal rdoTarget As System.Windows.Forms.Panel)
        Try
            For Each ctlItem As Control In rdoTarget.Controls
                Dim ctl As RadioButton = TryCast(ctlItem, RadioButton)
                If ctl IsNot Nothing AndAlso ctl.GetType().Name.ToUpper().Split(".")(ctl.GetType().Name.ToUpper().Split(".").Length - 1) = "RADIOBUTTON" Then
                    ' This comparison ignores case, unlike the array overload. Every plain
                    ' RadioButton child must have an underscore in its name, or indexing (1)
                    ' throws.
                    If strValue.ToUpper = ctl.Name.Split("_")(1).ToUpper Then
                        ctl.Checked = True
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & rdoTarget.Name, ex)
        Finally

        End Try
    End Sub
    ''' <summary>RadioButtonの選択Text値を取得します</summary>
    ''' <param name="rdoTarget">RadioButtonオブジェクト</param>
    ''' <remarks>選択されたRadioButtonのControl.Textを返します。</remarks>
    Public Shared Function fnGetRadioText(ByVal ParamArray rdoTarget() As RadioButton) As String
        ' Returns the display Text of the first checked button, not its name-encoded value, or ""
        ' when none is checked.
        Dim strValue As String = ""

        Try

            For Each rdoSet As RadioButton In rdoTarget
                If rdoSet.Checked Then
                    strValue = rdoSet.Text
                    Exit For
                End If
            Next

            Return strValue


        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & rdoTarget(0).Name, ex)
        Finally

        End Try
    End Function

    ''' <summary>パネル内に存在するRadioButtonの選択Text値を取得します</summary>
    ''' <param name="rdoTarget">Paneloオブジェクト</param>
    ''' <remarks>選択されたRadioButtonのControl.Textを返します。</remarks>
    Public Shared Function fnGetRadioText(ByVal rdoTarget As System.Windows.Forms.Panel) As String
        Dim strValue As String = ""

        Try

            ' Only exact RadioButton-class children are considered, in Controls order; "" results
            ' when none is checked.
            For Each ctlItem As Control In rdoTarget.Controls
                Dim ctl As RadioButton = TryCast(ctlItem, RadioButton)
                If ctl IsNot Nothing AndAlso ctl.GetType().Name.ToUpper().Split(".")(ctl.GetType().Name.ToUpper().Split(".").Length - 1) = "RADIOBUTTON" Then
                    If ctl.Checked Then
                        strValue = ctl.Text
                        Exit For
                    End If
                End If
            Next

            Return strValue


        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & rdoTarget.Name, ex)
        Finally

        End Try
    End Function
    ''' <summary>CheckBoxからDataRowへ代入</summary>
    ''' <param name="dritem">DataRowオブジェクト</param>
    ''' <param name="chkTarget">CheckBoxオブジェクト</param>
    ''' <returns>SqlParameterオブジェクト, DataRow指定時はNothing戻し。</returns>
    ''' <remarks>Control.Nameの4文字目～が列名に対応。[FALSE, 0, "", NULL]の場合UnChecked、それ以外はChecked状態となる</remarks>
    Public Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal chkTarget As CheckBox) As SqlParameter
        Try

            If Not dritem Is Nothing Then
                ' DBNull.ToString is "", so a null column unchecks the box. Any other text, such
                ' as "1", "TRUE" or "Y", checks it.
                Select Case dritem(chkTarget.Name.Substring(3, chkTarget.Name.Length - 3)).ToString().ToUpper
                    Case "FALSE", "0", ""
                        chkTarget.Checked = False
                    Case Else
                        chkTarget.Checked = True
                End Select
                Return Nothing
            Else
                ' The saved parameter is a Boolean regardless of the column's stored form.
                Return New SqlParameter("@" & chkTarget.Name.Substring(3, chkTarget.Name.Length - 3), chkTarget.Checked)
            End If

        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & chkTarget.Name, ex)
        Finally

        End Try

    End Function
    ''' <summary>PriviNixTextBoxのAKingPhoneValueからDataRowへ代入</summary>
    ''' <param name="dritem">DataRowオブジェクト</param>
    ''' <param name="txtTarget">PriviNixPhoneValueオブジェクト</param>
    ''' <returns>SqlParameterオブジェクト, DataRow指定時はNothing戻し。</returns>
    ''' <remarks>Control.Nameの4文字目～が列名に対応で代入</remarks>
    Public Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal txtTarget As PriviNixPhoneValue) As SqlParameter
        Try

            If Not dritem Is Nothing Then

                ' Fill sets Text, but saving reads fnGetOnlyNumber, so the two directions go
                ' through different members.
                txtTarget.Text = dritem(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3)).ToString
                Return Nothing

            Else
                Return New SqlParameter("@" & txtTarget.Name.Substring(3, txtTarget.Name.Length - 3), txtTarget.fnGetOnlyNumber)
            End If

        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & txtTarget.Name, ex)
        Finally

        End Try

    End Function
    ''' <summary>PriviNixTextBoxのAKingEmailValueからDataRowへ代入</summary>
    ''' <param name="dritem">DataRowオブジェクト</param>
    ''' <param name="txtTarget">PriviNixEmailValueオブジェクト</param>
    ''' <returns>SqlParameterオブジェクト, DataRow指定時はNothing戻し。</returns>
    ''' <remarks>Control.Nameの4文字目～が列名に対応で代入</remarks>
    Public Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal txtTarget As PriviNixEmailValue) As SqlParameter
        Try


            If Not dritem Is Nothing Then

                txtTarget.Text = dritem(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3)).ToString
                Return Nothing

            Else
                ' Text is used in both directions, with no conversion.
                Return New SqlParameter("@" & txtTarget.Name.Substring(3, txtTarget.Name.Length - 3), txtTarget.Text)
            End If

        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & txtTarget.Name, ex)
        Finally

        End Try

    End Function
    ''' <summary>PriviNixColorSelecter2からDataRowへ代入</summary>
    ''' <param name="dritem">DataRowオブジェクト</param>
    ''' <param name="txtTarget">PriviNixColorSelecter2オブジェクト</param>
    ''' <returns>SqlParameterオブジェクト, DataRow指定時はNothing戻し。</returns>
    ''' <remarks>Control.Nameの4文字目～が列名に対応で代入</remarks>
    Public Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal txtTarget As PriviNixColorSelecter2) As SqlParameter
        Try

            If Not dritem Is Nothing Then

                ' The column goes through ToString and CInt, so DBNull (seen as "") or non-integer
                ' text throws InvalidCastException, which is wrapped below.
                txtTarget.fnSetColorArge = CInt(dritem(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3)).ToString)
                Return Nothing

            Else
                ' The same fnSetColorArge member is read back as the parameter value, so the
                ' stored integer round-trips.
                Return New SqlParameter("@" & txtTarget.Name.Substring(3, txtTarget.Name.Length - 3), txtTarget.fnSetColorArge)
            End If

        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & txtTarget.Name, ex)
        Finally

        End Try

    End Function
    ''' <summary>コンボボックスからデータベースへ代入</summary>
    ''' <param name="dritem">DataRowオブジェクト</param>
    ''' <param name="cboTarget">ComboBoxオブジェクト</param>
    ''' <returns>SqlParameterオブジェクト, DataRow指定時はNothing戻し。</returns>
    ''' <remarks>SelectedIndexの出力を行う。Control.Nameの4文字目～が列名に対応で代入</remarks>
    Public Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal cboTarget As ComboBox) As SqlParameter

        ' Delegates to the overload that takes a third argument, passing 0.
        Return fnSetTextFromDataRow(dritem, cboTarget, 0)

    End Function

End Class
