' Base dialog form whose fields are visible across the assembly: a data table, a load-complete
' flag, a row index and an insert-mode flag, plus a dataset named FormConfig.
Imports Quariza
Imports System.Windows.Forms
Imports LandeTra.subFunction
Imports LandeTra.PublicFunction


Public Class frm1ShowDialogParent

    Friend dtDataTable As New DataTable          'XML정보를 읽는다.
    Friend blnFormLoadComplete As Boolean = False
    Friend intIdx As Integer = 0
    Friend blnInsert As Boolean = True
    Dim dsFormSize As New DataSet("FormConfig")
    ''' <summary>
    ''' Resolves to StartupPath\XML\FormSize.xml, for example C:\App\XML\FormSize.xml when started
    ''' from C:\App.
    ''' </summary>
    Dim XmlFileName As String = System.Windows.Forms.Application.StartupPath & "\" & "XML" & "\" & "FormSize.xml"

    Private Sub frm1ShowDialogParent_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If DesignMode Then
            Return
        End If

    End Sub

    Private Sub frm1ShowDialogParent_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing


    End Sub
End Class
