<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZipRoad
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblKeyword = New System.Windows.Forms.Label()
        Me.txtKeyword = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.lvZip = New System.Windows.Forms.ListView()
        Me.colZipCode = New System.Windows.Forms.ColumnHeader()
        Me.colAddress = New System.Windows.Forms.ColumnHeader()
        Me.lblAddress2 = New System.Windows.Forms.Label()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblKeyword
        '
        Me.lblKeyword.Location = New System.Drawing.Point(12, 15)
        Me.lblKeyword.Name = "lblKeyword"
        Me.lblKeyword.Size = New System.Drawing.Size(80, 20)
        Me.lblKeyword.TabIndex = 0
        Me.lblKeyword.Text = "검색어"
        '
        'txtKeyword
        '
        Me.txtKeyword.Location = New System.Drawing.Point(96, 12)
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(316, 21)
        Me.txtKeyword.TabIndex = 1
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(418, 10)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(84, 25)
        Me.btnSearch.TabIndex = 2
        Me.btnSearch.Text = "검색"
        '
        'lvZip
        '
        Me.lvZip.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colZipCode, Me.colAddress})
        Me.lvZip.FullRowSelect = True
        Me.lvZip.HideSelection = False
        Me.lvZip.Location = New System.Drawing.Point(12, 44)
        Me.lvZip.MultiSelect = False
        Me.lvZip.Name = "lvZip"
        Me.lvZip.Size = New System.Drawing.Size(490, 260)
        Me.lvZip.TabIndex = 3
        Me.lvZip.View = System.Windows.Forms.View.Details
        '
        'colZipCode
        '
        Me.colZipCode.Text = "우편번호"
        Me.colZipCode.Width = 80
        '
        'colAddress
        '
        Me.colAddress.Text = "주소"
        Me.colAddress.Width = 390
        '
        'lblAddress2
        '
        Me.lblAddress2.Location = New System.Drawing.Point(12, 317)
        Me.lblAddress2.Name = "lblAddress2"
        Me.lblAddress2.Size = New System.Drawing.Size(80, 20)
        Me.lblAddress2.TabIndex = 4
        Me.lblAddress2.Text = "상세주소"
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(96, 314)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(406, 21)
        Me.txtAddress2.TabIndex = 5
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(328, 346)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(84, 26)
        Me.btnOk.TabIndex = 6
        Me.btnOk.Text = "확인"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(418, 346)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(84, 26)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "취소"
        '
        'frmZipRoad
        '
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(514, 384)
        Me.Controls.Add(Me.lblKeyword)
        Me.Controls.Add(Me.txtKeyword)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.lvZip)
        Me.Controls.Add(Me.lblAddress2)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmZipRoad"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "우편번호 검색"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblKeyword As System.Windows.Forms.Label
    Friend WithEvents txtKeyword As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents lvZip As System.Windows.Forms.ListView
    Friend WithEvents colZipCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAddress As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblAddress2 As System.Windows.Forms.Label
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
