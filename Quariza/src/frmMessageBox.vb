''' <summary>
''' Shows a short status message chosen by MessageType and hides itself after a countdown, on Return
''' or Escape, or on a click. Load fills the text, caps AutoClose at 10 and starts Timer1, and each
''' tick counts AutoClose down to zero. Set MessageType and AutoClose before the form loads; Update
''' refreshes the text afterwards.
''' </summary>
Public Class frmMessageBox

    Private Sub frmMessageBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UpdateMessage()
        If AutoClose > 10 Then
            AutoClose = 10
        End If
        Timer1.Start()
    End Sub

    Public Overloads Sub Update()
        UpdateMessage()
    End Sub

    Private Sub UpdateMessage()
        Select Case MessageType

            Case MessageList.MsgNewAdd
                txtMessage.Text = "새로운 정보가 등록되었습니다."
            Case MessageList.MsgSave
                txtMessage.Text = "입력한 정보가 저장되었습니다."
            Case MessageList.MsgModify
                txtMessage.Text = "수정한 정보가 저장되었습니다."
            Case MessageList.MsgRemove
                txtMessage.Text = "선택한 정보가 삭제되었습니다."
            ' MsgElse sets nothing, so txtMessage keeps whatever text it already had.
            Case MessageList.MsgElse

        End Select
    End Sub

    Public Enum MessageList
        MsgNewAdd = 0
        MsgSave = 1
        MsgModify = 2
        MsgRemove = 3
        MsgElse = 10
    End Enum
    Public AutoClose As Integer = 5

    Public MessageType As MessageList

    Private Sub frmMessageBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Escape Then
            Me.Hide()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        AutoClose -= 1
        ' An AutoClose of 0 or below at load decrements past zero, so the form never auto-hides.
        If AutoClose = 0 Then
            Me.Hide()
        End If
    End Sub

    Private Sub txtMessage_Click(sender As Object, e As EventArgs) Handles txtMessage.Click, pn.Click
        Me.Hide()
    End Sub
End Class
