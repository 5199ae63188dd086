''' <summary>
''' Builds an email address input out of an ID text box (txtEmail1), a combo of mail domains
''' (cboEmail2) and a free-entry domain box (txtEmail3). txtEmail3 always holds the domain: picking
''' a listed domain copies its value into it, while the "-" entry hides the combo and shows the box
''' for typing. Reading the address joins ID and domain with "@"; writing it splits at "@" and
''' routes the parts through the ID and server setters. The combo list is filled only once, on Load
''' or on the first server assignment, whichever comes first. The fn-prefixed properties and the
''' Text override all forward to the same logic.
''' </summary>
Public Class PriviNixEmailValue

    ''' <summary>
    ''' Cache for the joined address; SetUserEmail rebuilds it on every read of SetEmailAddress.
    ''' </summary>
    Private strUserEmail As String = ""
    ''' <summary>
    ''' Turns True once the combo list is filled. It stops a second fill and keeps the selection
    ''' handler idle until then.
    ''' </summary>
    Private blnControlLoadCompleteTF As Boolean = False
    Private blnEnterToTabTF As Boolean = False
    ''' <summary>
    ''' Cleared while SetMailServer changes the combo from code, so the "-" branch of the selection
    ''' handler does not pull focus into txtEmail3.
    ''' </summary>
    Private blnSetFocusTF As Boolean = True

    '-------------------------------------------------------------------------------
    ' 엔터 -> tab 처리
    '-------------------------------------------------------------------------------
    Property fnSetEnterToTabTF As Boolean
        Get
            Return blnEnterToTabTF
        End Get
        Set(value As Boolean)
            ' Only the two text boxes get the flag; the combo handles Enter itself in
            ' cboEmail2_KeyDown using the same field.
            blnEnterToTabTF = value
            txtEmail1.fnSetEnterToTabTF = blnEnterToTabTF
            txtEmail3.fnSetEnterToTabTF = blnEnterToTabTF
        End Set
    End Property

    '-------------------------------------------------------------------------------
    ' Email ID
    '-------------------------------------------------------------------------------
    Property SetUserID As String
        Get
            Return txtEmail1.Text
        End Get
        Set(value As String)
            txtEmail1.Text = value
        End Set
    End Property
    Property fnSetUserID As String
        Get
            Return SetUserID
        End Get
        Set(value As String)
            SetUserID = value
        End Set
    End Property

    '-------------------------------------------------------------------------------
    ' Email Server
    '-------------------------------------------------------------------------------
    Property SetMailServer As String
        Get
            Return txtEmail3.Text
        End Get
        Set(value As String)
            ' The setter can run before Load, so the list must exist before any item is selected.
            If blnControlLoadCompleteTF = False Then UpdateComboMailPortal()
            ' Reset to combo mode with an empty domain before applying the new value.
            txtEmail3.Text = ""
            cboEmail2.Visible = True
            txtEmail3.Visible = False
            If value.Length > 0 Then
                ' The value is lowercased before it is matched against the combo.
                DF.fnSetComboIdx(cboEmail2, value.ToLower(), 0)

                ' 선택할 자료가 없는 자료인 경우
                blnSetFocusTF = False
                ' If the combo is still on the placeholder at index 0, or has no selection, the
                ' domain is treated as unlisted. For example, "Example.org" is not in the list, so
                ' "-" is chosen and txtEmail3 becomes "example.org". The text is written after "-"
                ' is chosen, so the free-entry box ends up holding it.
                If cboEmail2.SelectedIndex <= 0 Then
                    DF.fnSetComboIdx(cboEmail2, "-", 0)
                    txtEmail3.Text = value.ToLower()
                End If
                blnSetFocusTF = True
            Else
                ' An empty value leaves the domain empty.
                DF.fnSetComboIdx(cboEmail2, "", 0)
            End If

        End Set
    End Property
    Property fnSetMailServer As String
        Get
            Return SetMailServer
        End Get
        Set(value As String)
            SetMailServer = value
        End Set
    End Property

    '-------------------------------------------------------------------------------
    ' 결과
    '-------------------------------------------------------------------------------
    Property SetEmailAddress As String
        Get
            ' If the domain is empty, the result is "" even when an ID was typed.
            SetUserEmail()
            Return strUserEmail
        End Get
        Set(value As String)
            If value.Split("@"c).Length = 2 Then
                fnSetUserID = value.Split("@"c)(0)
                fnSetMailServer = value.Split("@"c)(1)
            Else
                SetUserID = value
                fnSetMailServer = ""
            End If
        End Set
    End Property
    Property fnSetEmailAddress As String
        Get
            Return SetEmailAddress
        End Get
        Set(value As String)
            SetEmailAddress = value
        End Set
    End Property

    ''' <summary>
    ''' Text reads and writes the full address, not a single box.
    ''' </summary>
    Public Overrides Property Text As String
        Get
            Return SetEmailAddress
        End Get
        Set(value As String)
            SetEmailAddress = value
        End Set
    End Property

    '-------------------------------------------------------------------------------
    ' 유효성 체크
    '-------------------------------------------------------------------------------
    Public Function fnValidCheck() As Boolean
        Return fnValidInput()
    End Function
    ''' <summary>
    ''' The server is checked only if the ID passed, so at most one message box appears.
    ''' </summary>
    Public Function fnValidInput() As Boolean
        Dim blnResult As Boolean = True
        If fnSetUserID.Length = 0 Then
            blnResult = False
            MsgBox("이메일 주소를 입력하여 주세요.", MsgBoxStyle.Exclamation, "확인")
            txtEmail1.Focus()
            blnResult = False
        End If
        If blnResult And fnSetMailServer.Length = 0 Then
            blnResult = False
            MsgBox("이메일 주소를 입력하여 주세요.", MsgBoxStyle.Exclamation, "확인")
            txtEmail1.Focus()
            blnResult = False
        End If
        Return blnResult
    End Function

    '-------------------------------------------------------------------------------
    ' Load Event
    '-------------------------------------------------------------------------------
    Private Sub privinixEmailValue_Load(sender As Object, e As EventArgs) Handles Me.Load

        txtEmail1.Font = Me.Font
        txtEmail3.Font = Me.Font
        cboEmail2.Font = Me.Font
        UpdateComboMailPortal()

    End Sub

    '-------------------------------------------------------------------------------
    ' 콤보박스 - 이메일포탈
    '-------------------------------------------------------------------------------
    Private Sub UpdateComboMailPortal()
        ' Guard that keeps the items from being added twice.
        If blnControlLoadCompleteTF = True Then Exit Sub

        Try
            cboEmail2.BeginUpdate()
            cboEmail2.Items.Clear()
            ' Index 0 is a placeholder with an empty value, and the last item uses "-" to switch
            ' to free entry.
            cboEmail2.Items.Add(New MyCode("메일선택", ""))
            cboEmail2.Items.Add(New MyCode("네이버", "naver.com"))
            cboEmail2.Items.Add(New MyCode("다음", "daum.net"))
            cboEmail2.Items.Add(New MyCode("구글", "gmail.com"))
            cboEmail2.Items.Add(New MyCode("야후", "yahoo.co.kr"))
            cboEmail2.Items.Add(New MyCode("파란", "paran.com"))
            cboEmail2.Items.Add(New MyCode("엠팔", "empal.com"))
            cboEmail2.Items.Add(New MyCode("핫메일", "hotmail.com"))
            cboEmail2.Items.Add(New MyCode("네이트", "nate.com"))
            cboEmail2.Items.Add(New MyCode("프리챌", "freechal.com"))
            cboEmail2.Items.Add(New MyCode("드림위즈", "dreamwiz.com"))
            cboEmail2.Items.Add(New MyCode("직접입력", "-"))
        Catch ex As Exception

        Finally
            cboEmail2.EndUpdate()
        End Try
        ' Index 0 is selected before the flag turns True, so the handler ignores this change.
        If cboEmail2.Items.Count > 0 Then cboEmail2.SelectedIndex = 0
        blnControlLoadCompleteTF = True
    End Sub
    Private Sub cboEmail2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEmail2.SelectedIndexChanged
        If blnControlLoadCompleteTF = True Then
            ' When DF.fnComboData returns "-", the free-entry box replaces the combo.
            If DF.fnComboData(cboEmail2, 0) = "-" Then
                txtEmail3.Visible = True
                txtEmail3.BringToFront()
                txtEmail3.SelectAll()
                cboEmail2.Visible = False
                If blnSetFocusTF Then txtEmail3.Focus()
            Else
                txtEmail3.Visible = False
                ' Other choices write that same value into the hidden txtEmail3, so both modes
                ' read the domain from one place.
                txtEmail3.Text = DF.fnComboData(cboEmail2, 0)
            End If
        End If
    End Sub

    Private Sub SetUserEmail()
        ' An empty domain gives an empty address.
        If txtEmail3.Text.Length = 0 Then
            strUserEmail = ""
        Else
            strUserEmail = txtEmail1.Text & "@" & txtEmail3.Text
        End If
    End Sub

    Private Sub cboEmail2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboEmail2.KeyDown
        MyBase.OnKeyDown(e)
        If blnEnterToTabTF Then
            ' With the flag on, Enter is turned into Tab so focus moves to the next control.
            If e.KeyData = Keys.Return Then
                SendKeys.Send("{TAB}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the three inner controls on the container's font when it changes after Load.
    ''' </summary>
    Private Sub PriviNixEmailValue_FontChanged(sender As Object, e As EventArgs) Handles Me.FontChanged
        txtEmail1.Font = Me.Font
        txtEmail3.Font = Me.Font
        cboEmail2.Font = Me.Font
    End Sub


End Class
