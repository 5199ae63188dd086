Imports System.Windows.Forms
''' <summary>
''' Esc or the close button returns Cancel; the confirm button sets no result itself.
''' </summary>
Public Class frm0ParentsShowDialog
    Dim dsFormSize As New DataSet("FormConfig")
    Dim XmlFileName As String = Application.StartupPath + "\XML\FormSize.xml"

    ' 부모폼에서 사용되는 변수들
    Friend dtDataTable As New DataTable
    Friend blnFormLoadComplete As Boolean = False
    Friend intIdx As Integer 'btnPrev,btnNext 에서 사용되는 Index
    Friend blnInsert As Boolean = True ' 입력키로 Insert인가 Update 인가?
End Class
