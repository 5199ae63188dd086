Public Class frm1MdiChildParentNew
    Dim dsFormSize As New DataSet("FormConfig")
    Dim XmlFileName As String = Application.StartupPath & "\XML\FormSize.xml"
    Friend dtDataTable As DataTable = New DataTable
    Friend blnFormLoadComplete As Boolean = False
    Friend blnModifyTF As Boolean = False

    Public Sub New()
        InitializeComponent()
        If Me.DesignMode = True Then Exit Sub
    End Sub

    Private Sub frm1MdiChildParentNew_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Stops the load logic from running when the form is opened in the designer, where
        ' settings and maximizing do not apply.
        If Me.DesignMode = True Then Exit Sub
        Try
            Me.WindowState = FormWindowState.Maximized
            ' Keeps the image list's current width and takes only the height from the
            ' SET_LIST_SIZE user setting, so the user can change row icon height.
            Me.imgList2_18.ImageSize = New Size(Me.imgList2_18.ImageSize.Width, My.Settings.SET_LIST_SIZE)
        Catch ex As Exception
            ' Any failure while loading is passed to the error reporter, with the form's title as
            ' context, instead of stopping the form.
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    Private Sub frm1MdiChildParentNew_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try

        Catch ex As Exception
            FUNC_REPORT.fnErrorReport(Me.Text, ex)
        End Try
    End Sub

    ''' <summary>
    ''' 자식창 닫기
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnParentClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 자식창 단축키(Ctrl-W)로 닫기
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frm1MdiChildParentNew_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' The form receives Ctrl+W here only when KeyPreview is on or the form itself has focus.
        If e.Control = True Then
            If e.KeyCode = Keys.W Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing here. A derived child form overrides it to react to the update item it is
    ''' given.
    ''' </summary>
    Public Overridable Sub fnFormUpdate(ByVal intUpdateItem As frmMainMDI.UpdateFlage)

    End Sub

End Class
