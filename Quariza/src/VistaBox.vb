''' <summary>
''' Extends the standard text box with an optional numeric-only input mode, placeholder text, focus
''' highlighting and length validation. The placeholder is a separate Label added to the parent's
''' controls and laid over the box. It is rebuilt whenever the box moves, resizes, realigns, changes
''' parent or becomes visible, and it shows only while the text is empty. On focus the background
''' turns light yellow, and on leave the saved colour comes back; in numeric comma mode the text is
''' also rewritten through DF at both points. The Text property trims by default, and every set
''' refreshes the placeholder.
''' </summary>
<System.ComponentModel.DefaultEvent("evKeyEnter")> <System.Drawing.ToolboxBitmap(GetType(TextBox))> Public Class VistaBox
    Inherits TextBox
    ''' <summary>
    ''' Numeric mode switch: when set, OnKeyPress filters keystrokes and the money properties apply
    ''' formatting. The next four flags only have an effect while this one is on.
    ''' </summary>
    Private OnlyNumber As Boolean = False
    Private CommaSeparate As Boolean = False
    Private DecimalPoint As Boolean = False
    Private Minus As Boolean = False
    Private Plus As Boolean = False
    Private Require As Boolean = False
    ''' <summary>
    ''' When true, Enter moves focus on as Tab does, unless AcceptsReturn is on; see OnKeyDown.
    ''' </summary>
    Private blnEnterToTabTF As Boolean = False
    ''' <summary>
    ''' On by default, so Text reads and writes trimmed values and fnValidCheck measures the trimmed
    ''' length.
    ''' </summary>
    Private blnAutoTrimTF As Boolean = True
    Private strDefaultText As String = ""
    ''' <summary>
    ''' Created in the constructor through fnDefaultLabelCreate, so later handlers use it without a
    ''' null check.
    ''' </summary>
    Private WithEvents lblDefaultText As Label
    Private WithEvents lblCrossText As Label
    ''' <summary>
    ''' Raised from OnKeyPress whenever the typed character is a carriage return, whether or not
    ''' numeric mode is on.
    ''' </summary>
    Public Event evKeyEnter(ByVal sender As Object, ByVal e As EventArgs)

    Public Sub New()
        InitializeComponent()
        ' Builds the placeholder label now. The box has no parent yet, so the label only joins a
        ' form later through OnParentChanged.
        fnDefaultLabelCreate()
    End Sub

    Public Property fnSetEnterToTabTF() As Boolean
        Get
            Return blnEnterToTabTF
        End Get
        Set(ByVal value As Boolean)
            blnEnterToTabTF = value
        End Set
    End Property

    Public Property fnInputNumber() As Boolean
        Get
            Return OnlyNumber
        End Get
        Set(ByVal value As Boolean)
            ' Numeric mode turns the IME off and caps the length at 10 characters. Turning it off
            ' sets the cap to 40, replacing any MaxLength set earlier.
            If value Then
                Me.ImeMode = Windows.Forms.ImeMode.Disable
                Me.MaxLength = 10
            Else
                Me.MaxLength = 40
            End If
            OnlyNumber = value
        End Set
    End Property

    Public Property fnInputAutoComma() As Boolean
        Get
            Return CommaSeparate
        End Get
        Set(ByVal value As Boolean)
            CommaSeparate = value
        End Set
    End Property

    Public Property fnInputDecimalPoint() As Boolean
        Get
            Return DecimalPoint
        End Get
        Set(ByVal value As Boolean)
            DecimalPoint = value
        End Set
    End Property

    Public Property fnInputMinus() As Boolean
        Get
            Return Minus
        End Get
        Set(ByVal value As Boolean)
            Minus = value
        End Set
    End Property
    Public Property fnInputPlus() As Boolean
        Get
            Return Plus
        End Get
        Set(ByVal value As Boolean)
            Plus = value
        End Set
    End Property
    Public Property fnInputRequire() As Boolean
        Get
            Return Require
        End Get
        Set(ByVal value As Boolean)
            Require = value
        End Set
    End Property
    Private AutoBackColor As Boolean = True
    Public Property fnSetBackColorChange() As Boolean
        Get
            Return AutoBackColor
        End Get
        Set(ByVal value As Boolean)
            AutoBackColor = value
        End Set
    End Property

    Public ReadOnly Property fnMoneyValue() As Double
        Get
            ' Returns 0 outside numeric mode; otherwise the value comes from DF.fnFormatInteger
            ' applied to the trimmed text.
            If OnlyNumber Then
                Return DF.fnFormatInteger(Me.Text)
            Else
                Return 0
            End If
        End Get
    End Property

    Public WriteOnly Property fnSetMoneyValue() As String
        Set(ByVal value As String)
            ' Formatting applies only when both numeric mode and commas are on; otherwise the
            ' value is stored as given, still trimmed by the Text setter.
            If OnlyNumber Then
                If CommaSeparate Then
                    If value.Length = 0 Then
                        Me.Text = ""
                    Else
                        ' The digit count passed on is the length of whatever follows the first
                        ' dot. For example, "1234.56" splits into "1234" and "56", giving 2;
                        ' without a dot it is 0. A "+" is prefixed when plus signs are allowed.
                        If value.Split(".").Length = 1 Then
                            Me.Text = IIf(Plus, "+", "") & DF.fnFormatComma(value, 0, False, False)
                        Else
                            Me.Text = IIf(Plus, "+", "") & DF.fnFormatComma(value, value.Split(".")(1).Length, False, False)
                        End If
                    End If
                Else
                    Me.Text = value
                End If
            Else
                Me.Text = value
            End If
        End Set
    End Property

    Public ReadOnly Property fnMoneyValue2() As String
        Get
            ' Reads the untrimmed base text and only strips commas; for example, "1,234" gives
            ' "1234".
            Dim strText As String = MyBase.Text
            Try
                strText = strText.Replace(",", "")
                If strText.Length = 0 Then strText = ""
            Catch ex As Exception
                strText = ""
            End Try
            Return strText
        End Get
    End Property


    ''' <summary>
    ''' Trimming on both get and set keeps the stored text and the placeholder check consistent.
    ''' Setting also re-evaluates whether the placeholder is visible.
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            If blnAutoTrimTF Then
                Return MyBase.Text.Trim
            Else
                Return MyBase.Text
            End If
        End Get
        Set(ByVal value As String)
            If blnAutoTrimTF Then
                MyBase.Text = value.Trim
            Else
                MyBase.Text = value
            End If
            fnDefaultTextSetting()
        End Set
    End Property

    Private BackupForeColor As Color = SystemColors.WindowText
    Private BackupBackColor As Color = SystemColors.Window
    ''' <summary>
    ''' Every set also records the colour in BackupBackColor, which the focus and enable handlers
    ''' use for restoring. In design mode the placeholder is rebuilt so it picks up the new colour.
    ''' </summary>
    Public Overrides Property BackColor() As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal value As Color)
            MyBase.BackColor = value
            BackupBackColor = value
            If Me.DesignMode Then fnDefaultLabelCreate()
        End Set
    End Property

    ''' <summary>
    ''' Records the colour so that clearing ReadOnly can restore it.
    ''' </summary>
    Public Overrides Property ForeColor() As Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(ByVal value As Color)
            MyBase.ForeColor = value
            BackupForeColor = value
        End Set
    End Property

    Public Property fnTextDefault() As String
        Get
            Return strDefaultText
        End Get
        Set(ByVal value As String)
            ' The label takes the box's current font so its text lines up with typed text.
            strDefaultText = value
            lblDefaultText.Text = strDefaultText
            lblDefaultText.Font = Me.Font
            fnDefaultTextSetting()
        End Set
    End Property

    Public Property fnAutoTrimTF() As Boolean
        Get
            Return blnAutoTrimTF
        End Get
        Set(ByVal value As Boolean)
            blnAutoTrimTF = value
        End Set
    End Property

    ''' <summary>
    ''' Validates the trimmed text length. A minimum below 1 becomes 1, so empty text always fails,
    ''' and a maximum of 0 means no upper limit. On failure it shows a message only if strMessageBox
    ''' is non-empty, focuses the box either way and returns False. Example: with min 0, max 5 and
    ''' text "abcdef", the minimum of 1 passes but the maximum fails because 6 &gt; 5.
    ''' </summary>
    Public Function fnValidCheck(ByVal strMessageBox As String, Optional ByVal intMinLength As Integer = 0, Optional ByVal intMaxLength As Integer = 0) As Boolean
        If intMinLength < 1 Then intMinLength = 1
        If Me.Text.Length < intMinLength Then
            If strMessageBox.Length > 0 Then
                If intMinLength > 1 Then
                    DF.fnMessageBox(DF.MessageType.MsgEtcExclamation, strMessageBox & " " & intMinLength & "자 이상 입력하여 주세요.", "확인")
                Else
                    DF.fnMessageBox(DF.MessageType.MsgEtcExclamation, strMessageBox & " 입력하여 주세요.", "확인")
                End If
            End If
            Me.Focus()
            Return False
        End If
        If Me.Text.Length > intMaxLength And intMaxLength > 0 Then
            If strMessageBox.Length > 0 Then
                DF.fnMessageBox(DF.MessageType.MsgEtcExclamation, strMessageBox & " " & intMaxLength & "자 이하로 입력하여 주세요.", "확인")
            End If
            Me.Focus()
            Return False
        End If
        Return True
    End Function

#Region "Label Place Setting"
    ''' <summary>
    ''' Re-adds the placeholder to the new parent's controls, since the label lives beside the box
    ''' rather than inside it.
    ''' </summary>
    Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
        MyBase.OnParentChanged(e)
        fnDefaultLabelCreate()
    End Sub

    ''' <summary>
    ''' The label is placed in the parent's coordinates, 2 pixels in from the box's corner and 4
    ''' pixels smaller, or 21 narrower when scroll bars are shown so it does not cover them. The
    ''' click handler is attached only on first creation, so repeated calls do not stack handlers.
    ''' </summary>
    Private Sub fnDefaultLabelCreate()
        If lblDefaultText Is Nothing Then
            lblDefaultText = New Label
            lblDefaultText.Name = "lblDefaultText"
            AddHandler lblDefaultText.Click, New EventHandler(AddressOf lblClick) 'Default Text Label
        End If
        With lblDefaultText
            .AutoSize = False
            .BackColor = Me.BackColor
            If Me.Enabled Then
                .ForeColor = Color.LightGray
                .Cursor = Cursors.IBeam
            Else
                .ForeColor = Color.Gainsboro
                .Cursor = Cursors.Default
            End If

            Select Case Me.TextAlign
                Case HorizontalAlignment.Left
                    .TextAlign = ContentAlignment.MiddleLeft
                Case HorizontalAlignment.Center
                    .TextAlign = ContentAlignment.MiddleCenter
                Case HorizontalAlignment.Right
                    .TextAlign = ContentAlignment.MiddleRight
            End Select
            .Location = New Point(Me.Location.X + 2, Me.Location.Y + 2)
            If Me.ScrollBars = ScrollBars.None Then
                .Size = New Size(Me.Size.Width - 4, Me.Size.Height - 4)
            Else
                .Size = New Size(Me.Size.Width - 21, Me.Size.Height - 4)
            End If
            .Text = strDefaultText
        End With
        ' BringToFront keeps the label above the box in the parent's z-order, so it shows over the
        ' text area.
        If Me.Parent IsNot Nothing Then
            Me.Parent.Controls.Add(lblDefaultText)
            lblDefaultText.BringToFront()
        End If
        fnDefaultTextSetting()
    End Sub

    ''' <summary>
    ''' Clicks land on the label rather than the box, so the handler hides the label and hands focus
    ''' to the box. Nothing happens while the box is disabled.
    ''' </summary>
    Private Sub lblClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.Enabled Then
            If sender.Equals(lblDefaultText) Then
                lblDefaultText.Visible = False
            ElseIf sender.Equals(lblCrossText) Then
                Me.Text = ""
                lblCrossText.Visible = False
            End If
            Me.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Resizing, realigning and moving all change the label's geometry, so each of them rebuilds
    ''' it.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        fnDefaultLabelCreate()
    End Sub

    Protected Overrides Sub OnTextAlignChanged(ByVal e As EventArgs)
        MyBase.OnTextAlignChanged(e)
        fnDefaultLabelCreate()
    End Sub

    Protected Overrides Sub OnMove(ByVal e As EventArgs)
        MyBase.OnMove(e)
        fnDefaultLabelCreate()
    End Sub

#End Region

    Private Sub fnCrossLabelCreate()
    End Sub


    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)

    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        MyBase.OnKeyPress(e)
        ' Enter raises evKeyEnter before any filtering. Ctrl+A (character 1) selects all text, and
        ' in numeric mode that character is then swallowed by the final Else.
        If e.KeyChar = ControlChars.Cr Then
            RaiseEvent evKeyEnter(Me, e)
        End If
        If Asc(e.KeyChar) = 1 Then
            Me.SelectAll()
        End If

        If OnlyNumber Then
            ' Backspace, Delete and the Ctrl+C, Ctrl+V and Ctrl+X characters leave early, so
            ' editing and clipboard keys keep working.
            If e.KeyChar = ControlChars.Back Or e.KeyChar = ChrW(127) Or Asc(e.KeyChar) = 3 Or Asc(e.KeyChar) = 22 Or Asc(e.KeyChar) = 24 Then
                Exit Sub
            End If
            ' Digits always pass, and '.', '-' and '+' pass only when their flag is set. Any other
            ' character is marked handled and never reaches the text.
            If Char.IsDigit(e.KeyChar) Then
                e.Handled = False
            ElseIf e.KeyChar = "." Then
                If DecimalPoint Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            ElseIf e.KeyChar = "-" Then
                If Minus Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            ElseIf e.KeyChar = "+" Then
                If Plus Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            Else
                e.Handled = True
            End If
        End If

    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)
        Try
            ' Enter without modifiers becomes a Tab keystroke, so focus moves to the next control.
            ' Boxes that accept Return keep normal Enter behaviour, and any exception from
            ' SendKeys is ignored.
            If blnEnterToTabTF And Me.AcceptsReturn = False Then
                If e.KeyData = Keys.Enter Then
                    e.Handled = True
                    SendKeys.Send("{TAB}")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        MyBase.OnGotFocus(e)
        ' The IME mode is picked from the control's name. Names containing "id", "pass", "pwd" or
        ' "mail" (case-insensitive) get alphabetic input, and all others get Hangul input.
        Dim strName As String = Me.Name.ToLower
        If InStr(strName, "id") > 0 Or _
            InStr(strName, "pass") > 0 Or _
            InStr(strName, "pwd") > 0 Or _
            InStr(strName, "mail") > 0 Then
            Me.ImeMode = Windows.Forms.ImeMode.Alpha
        Else
            Me.ImeMode = Windows.Forms.ImeMode.Hangul
        End If
        fnDefaultTextStartInput()
        ' The old colour is captured first because setting BackColor also overwrites
        ' BackupBackColor with LightYellow. The line after the set puts the real colour back into
        ' the backup.
        Dim Back As Color = Me.BackColor
        If AutoBackColor Then
            Me.BackColor = Color.LightYellow
            BackupBackColor = Back
            ' In numeric comma mode the text is rewritten through DF.fnFormatInteger here, and
            ' OnLeave rewrites it through DF.fnFormatComma.
            If OnlyNumber And CommaSeparate Then
                If Me.Text.Length > 0 Then
                    Me.Text = DF.fnFormatInteger(Me.Text)
                End If
            End If
        End If
        Me.SelectAll()
    End Sub

    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        MyBase.OnEnter(e)
        ' Hides the placeholder on entry regardless of the enabled state.
        lblDefaultText.Visible = False
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        MyBase.OnLeave(e)
        ' Shows the placeholder again if the box was left empty.
        fnDefaultTextSetting()
        If AutoBackColor Then
            ' Restoring through the BackColor property also keeps the backup equal to the restored
            ' colour.
            Me.BackColor = BackupBackColor
            If OnlyNumber And CommaSeparate Then
                If Me.Text.Length > 0 Then
                    Me.Text = DF.fnFormatComma(Me.Text, Me.Text.Length, False, False)
                End If
            End If
        End If
    End Sub

    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        MyBase.OnVisibleChanged(e)
        If Me.Visible = False Then
            lblDefaultText.Visible = Me.Visible
        Else
            fnDefaultLabelCreate()
        End If
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        MyBase.OnEnabledChanged(e)
        If AutoBackColor Then
            ' Disabling saves the colour and then sets WhiteSmoke, which through the BackColor
            ' setter also overwrites the backup with WhiteSmoke. So on re-enable the backup is
            ' normally WhiteSmoke and the box falls back to SystemColors.Window; for example,
            ' White becomes WhiteSmoke when disabled and Window when enabled again.
            If Me.Enabled Then
                If BackupBackColor = Color.WhiteSmoke Then
                    Me.BackColor = SystemColors.Window
                    lblDefaultText.BackColor = SystemColors.Window
                Else
                    Me.BackColor = BackupBackColor
                    lblDefaultText.BackColor = BackupBackColor
                End If
                lblDefaultText.Cursor = Cursors.IBeam
            Else
                BackupBackColor = Me.BackColor
                Me.BackColor = Color.WhiteSmoke
                lblDefaultText.BackColor = Color.WhiteSmoke
                lblDefaultText.Cursor = Cursors.Default
            End If
        End If
    End Sub

    Protected Overrides Sub OnReadOnlyChanged(ByVal e As EventArgs)
        ' MyBase.ForeColor sets black without touching BackupForeColor, so the backup keeps the
        ' colour from before read-only. Clearing read-only restores it through the property.
        If Me.ReadOnly Then
            BackupForeColor = Me.ForeColor
            MyBase.ForeColor = Color.Black
        Else
            Me.ForeColor = BackupForeColor
        End If
        MyBase.OnReadOnlyChanged(e)
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        MyBase.OnMouseEnter(e)
        fnCrossButtonStartInput()
    End Sub

    Private Sub fnDefaultTextStartInput()
        If Me.Enabled Then lblDefaultText.Visible = False
    End Sub

    Private Sub fnDefaultTextSetting()
        ' The label shows only when the text is empty and a placeholder exists, and it follows the
        ' box's visibility. In design mode the label stays hidden and the placeholder is painted
        ' straight onto the box with a gray brush instead.
        If Me.Text.Length = 0 And strDefaultText.Length > 0 Then
            lblDefaultText.Visible = Me.Visible
        Else
            lblDefaultText.Visible = False
        End If
        If Me.DesignMode Then
            lblDefaultText.Visible = False
            Dim rc As System.Drawing.Rectangle = Me.ClientRectangle
            Dim g As Graphics = Me.CreateGraphics
            g.DrawString(strDefaultText, Me.Font, Brushes.Gray, rc)
            g.Dispose()
        End If
    End Sub

    Private Sub fnCrossButtonStartInput()
    End Sub

End Class
