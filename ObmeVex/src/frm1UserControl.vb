' Holds the same shared fields as the dialog base form: data table, load-complete flag, index and
' insert-mode flag.
Imports Microsoft.VisualBasic
Imports System.Data

Public Class frm1UserControl

    Friend dtDataTable As New DataTable          'XML정보를 읽는다.
    Friend blnFormLoadComplete As Boolean = False
    Friend intIdx As Integer = 0
    Friend blnInsert As Boolean = True


End Class
