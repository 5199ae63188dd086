''' <summary>
''' Wraps the txtPhone text box as a phone-number field. Typing lets through only digits, hyphens
''' and a few control keys. A value set in code, and the text when focus leaves, are passed through
''' DF.fnFormatPhoneNumber. Callers read the value back either with hyphens removed or passed
''' through that call again with the masking flag. fnNumberType decides how strict fnValidInput is,
''' and fnSetEnterToTabTF turns Enter into Tab. The inner box's Enter key and text changes are
''' re-raised as evKeyEnter and evTextChange, and evKeyEnter is the default event in the designer.
''' </summary>
<System.ComponentModel.DefaultEvent("evKeyEnter")> _
Public Class PriviNixPhoneValue
    Private blnEnterToTabTF As Boolean = False
    Private enCurrType As InputType = InputType.All
    ''' <summary>
    ''' Holds the value last given to fnSetNumber; typing in the box does not update it, so the
    ''' fnSetNumber getter can differ from Text.
    ''' </summary>
    Private strPhone As String = ""
    Private blnHideMid As Boolean = False

    Public Delegate Sub evKeyEnterEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event evKeyEnter As evKeyEnterEventHandler

    Public Delegate Sub evTextChangeEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event evTextChange As evTextChangeEventHandler

    Public Enum InputType
        Mobile = 1
        Telephone = 2
        All = 3
        ' Names the other parts' designers use, by the number their field takes.
        CellPhoneMobileNumber = Mobile
        Number = Mobile
        숫자 = Mobile
        Tel = Telephone
        Fax = Telephone
        NumberType2 = Telephone
        NumberType1 = All
        OnlyNumberSp = All
    End Enum


    Public Property fnSetEnterToTabTF() As Boolean
        Get
            Return blnEnterToTabTF
        End Get
        Set(ByVal value As Boolean)
            blnEnterToTabTF = value
        End Set
    End Property

    ''' <summary>
    ''' Text reads the digits now in the box rather than strPhone, and writes through fnSetNumber so
    ''' a set value is both stored and reformatted.
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            Return fnGetOnlyNumber
        End Get
        Set(ByVal strValue As String)
            fnSetNumber = strValue
        End Set
    End Property

    Public Property fnSetNumber() As String
        Get
            Return strPhone
        End Get
        Set(ByVal value As String)
            strPhone = value


            ' The second argument follows the ReadOnly state at the moment of the set; changing
            ' fnReadOnly later does not re-run this call.
            If txtPhone.ReadOnly = True Then
                txtPhone.Text = DF.fnFormatPhoneNumber(value, True, False)
            Else
                txtPhone.Text = DF.fnFormatPhoneNumber(value, False, False)
            End If

        End Set
    End Property


    Public ReadOnly Property fnGetOnlyNumber() As String
        Get
            ' Only hyphens are removed; any other character in the box stays and counts toward the
            ' length checks in fnValidInput.
            Return txtPhone.Text.Replace("-", "")
        End Get
    End Property

    Public ReadOnly Property fnGetNumberWithSymbol() As String
        Get
            ' This read alone passes blnHideMid as the third argument, so the masking flag has no
            ' effect on what the box shows.
            Return DF.fnFormatPhoneNumber(txtPhone.Text, False, blnHideMid)
        End Get
    End Property

    Public Property fnReadOnly() As Boolean
        Get
            Return txtPhone.ReadOnly
        End Get
        Set(ByVal blnValue As Boolean)
            txtPhone.ReadOnly = blnValue
        End Set
    End Property
    Public Property fnNumberType() As InputType
        Get
            Return enCurrType
        End Get
        Set(ByVal enValue As InputType)
            enCurrType = enValue
        End Set
    End Property
    Public Property fnBackColor() As Color
        Get
            Return txtPhone.BackColor
        End Get
        Set(ByVal value As Color)
            txtPhone.BackColor = value
        End Set
    End Property


    '전화번호 중간 마스킹기능 TF
    Public Property fnSetHideMidTF() As Boolean
        Get
            Return blnHideMid
        End Get
        Set(ByVal blnValue As Boolean)
            blnHideMid = blnValue
        End Set
    End Property

    Public Function fnValidCheck(ByVal strName As String) As Boolean
        Return fnValidInput(strName)
    End Function

    ''' <summary>
    ''' At the first failed rule, shows a message built from strName, focuses the box and returns
    ''' False. Every type needs at least eight characters. Only Mobile, and the enum names equal to
    ''' it, go on to the prefix and length checks. For example 01012345678 passes (prefix 01, then
    ''' 010, length 11), while 0212345678 as Mobile fails at the 01 test.
    ''' </summary>
    Public Function fnValidInput(ByVal strName As String) As Boolean
        Dim blnValid As Boolean = True

        If fnGetOnlyNumber.Length < 8 Then
            blnValid = False
            MsgBox(strName & " 입력하여 주세요.", MsgBoxStyle.Exclamation, "확인")
            txtPhone.Focus()
            blnValid = False
            Return blnValid
        Else
            If enCurrType = InputType.Mobile Then
                If fnGetOnlyNumber.Substring(0, 2) <> "01" Then
                    blnValid = False
                    MsgBox(strName & "를 확인하세요.", MsgBoxStyle.Exclamation, "확인")
                    txtPhone.Focus()
                    blnValid = False
                    Return blnValid
                End If

                ' Substring cannot run short here, since the outer branch already required at
                ' least eight characters.
                Select Case fnGetOnlyNumber.Substring(0, 3)
                    Case "010", "011", "016", "017", "018", "019"
                    Case Else
                        blnValid = False
                        MsgBox(strName & "를 확인하세요.", MsgBoxStyle.Exclamation, "확인")
                        txtPhone.Focus()
                        blnValid = False
                        Return blnValid
                End Select

                ' Mobile numbers must be 10 or 11 digits: 0161234567 (10) passes, 010123456789
                ' (12) fails.
                Select Case fnGetOnlyNumber.Length
                    Case 10, 11

                    Case Else
                        blnValid = False
                        MsgBox(strName & "를 확인하세요.", MsgBoxStyle.Exclamation, "확인")
                        txtPhone.Focus()
                        blnValid = False
                        Return blnValid
                End Select
            End If

            Return blnValid
        End If
    End Function

    Private Sub txtPhone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhone.GotFocus
        ' For short text, the caret is put after the last character.
        If txtPhone.Text.Length < 7 Then
            txtPhone.Select(txtPhone.TextLength, 0)
        End If
    End Sub

    Private Sub txtPhone_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhone.Leave
        ' Both flags are False here, so leaving the box ignores the read-only state and the
        ' masking flag.
        txtPhone.Text = DF.fnFormatPhoneNumber(txtPhone.Text, False, False)
    End Sub

    Private Sub txtPhone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPhone.KeyDown
        ' Skipped when the box takes Enter as a newline; otherwise SendKeys moves focus to the
        ' next control and Handled keeps the key from the box.
        If blnEnterToTabTF = True And txtPhone.AcceptsReturn = False Then
            If e.KeyData = Keys.Enter Then
                SendKeys.Send("{TAB}")
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtPhone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhone.KeyPress
        ' Enter is reported to listeners here, then falls into the final Else, so the box never
        ' receives the carriage return.
        If (e.KeyChar = ControlChars.Cr) Then
            RaiseEvent evKeyEnter(Me, e)
        End If

        ' Code 3 is Ctrl+C: with nothing selected, the whole text, hyphens included, goes to the
        ' clipboard.
        If Asc(e.KeyChar) = 3 Then
            If txtPhone.SelectedText.Length = 0 Then
                Clipboard.SetDataObject(txtPhone.Text)
            End If
        End If

        If Asc(e.KeyChar) = 1 Then

        End If

        ' Backspace, Delete (127), Ctrl+C (3) and Ctrl+V (22) keep their default handling; of all
        ' other characters, only digits and hyphens reach the box.
        If (e.KeyChar = ControlChars.Back) Or (e.KeyChar = Chr(127)) Or (Asc(e.KeyChar) = 3) Or (Asc(e.KeyChar) = 22) Then
            '백스페이스 또는 Delete키

        ElseIf (Char.IsDigit(e.KeyChar) = True) Then

            e.Handled = False
        ElseIf (e.KeyChar = "-") Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtPhone_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhone.TextChanged
        ' Passes the inner box as sender, whereas evKeyEnter passes this control.
        RaiseEvent evTextChange(sender, e)
    End Sub
End Class
