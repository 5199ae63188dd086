' Designer-side partial of a form that inherits frm1MdiChildParentNew. It declares the
' DataGridView text columns and the fields that track editing state. Its Dispose releases the
' designer component container first, then passes control to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAttendReg
    Inherits frm1MdiChildParentNew

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents AttendIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PayDiv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AttRate1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AttRate2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AttRate5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AttRate6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents attAutoPrice As System.Windows.Forms.DataGridViewTextBoxColumn

    Dim blnBeginEditTF As Boolean = False '데이터입력후 변경여부 체크
    Dim strBeginText As String = ""
    ''' <summary>
    ''' Starts at -1, which is below any valid DataGridView row index.
    ''' </summary>
    Dim intCurrRow As Integer = -1
    Dim arySelectRows As New ArrayList

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing until a designer component is added, so the check prevents a
        ' null call. When disposing is False, the finalizer path leaves managed objects alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on every path, so the base form always releases its own resources after the local
        ' container.
        MyBase.Dispose(disposing)
    End Sub

End Class
