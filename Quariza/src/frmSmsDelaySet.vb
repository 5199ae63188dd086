''' <summary>
''' Dialog for choosing how many SMS messages go out per batch and how long to delay between
''' batches. Load fills each combo with three fixed choices and preselects the first. OK only sets
''' DialogResult, and the caller reads both numbers afterwards through fnGetDelayCount and
''' fnGetDelayMinute.
''' </summary>
Public Class frmSmsDelaySet
    Private Sub frmSmsDelaySet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.cboDelayCount.Items.Add(New MyCode("100건 마다", 100))
        Me.cboDelayCount.Items.Add(New MyCode("200건 마다", 200))
        Me.cboDelayCount.Items.Add(New MyCode("300건 마다", 300))
        Me.cboDelayCount.SelectedIndex = 0

        Me.cboDelayMinute.Items.Add(New MyCode("5분씩 지연", 5))
        Me.cboDelayMinute.Items.Add(New MyCode("10분씩 지연", 10))
        Me.cboDelayMinute.Items.Add(New MyCode("20분씩 지연", 20))
        Me.cboDelayMinute.SelectedIndex = 0

    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Public Function fnGetDelayCount() As Integer
        Return MyCode.fnGetComboValue(Me.cboDelayCount)
    End Function

    Public Function fnGetDelayMinute() As Integer
        Return MyCode.fnGetComboValue(Me.cboDelayMinute)
    End Function

End Class
