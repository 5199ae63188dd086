' Shows a password strength icon on lblSafetyHelp for a TextBox given through SetTextBox. The
' field is WithEvents, so assigning it hooks that box's TextChanged, and each edit re-rates the
' text.
Imports System.Text.RegularExpressions

Public Class PriviNixPasswordLevel
    Property SetTextBox As System.Windows.Forms.TextBox
        Get
            Return TargetTextBox
        End Get
        Set(value As System.Windows.Forms.TextBox)
            TargetTextBox = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a new box moves the handler from the old box to the new one.
    ''' </summary>
    Private WithEvents TargetTextBox As System.Windows.Forms.TextBox
    '-------------------------------------------------------------------------------
    ' 비밀번호 입력시 안전도 보여주기
    '-------------------------------------------------------------------------------
    Private Sub TargetTextBox_TextChanged(sender As Object, e As EventArgs) Handles TargetTextBox.TextChanged
        PasswordSafetyLevel()
    End Sub

    '-------------------------------------------------------------------------------
    ' 모듈 : 비밀번호의 안전도 체크
    '-------------------------------------------------------------------------------
    Private Sub PasswordSafetyLevel()
        ' Icon index 0 means empty, 1 means under 7 characters, 3 means a digit plus a non-word
        ' character, and 2 covers the rest. "abcdefg1" gives 2, and "abc1!xyz" gives 3.
        If TargetTextBox.Text.Length = 0 Then
            lblSafetyHelp.ImageIndex = 0
        ElseIf TargetTextBox.Text.Length < 7 Then
            '-- 아이콘 : 너무낮음
            lblSafetyHelp.ImageIndex = 1
        Else
            ' Underscore counts as a word character, so it does not satisfy [\W]; spaces and
            ' punctuation do.
            If Regex.IsMatch(TargetTextBox.Text, "[\d]") And Regex.IsMatch(TargetTextBox.Text, "[\W]") Then
                '-- 아이콘 : 안전도 높음
                lblSafetyHelp.ImageIndex = 3
            Else
                '-- 아이콘 : 안전도 중간
                lblSafetyHelp.ImageIndex = 2
            End If
        End If
    End Sub

End Class
