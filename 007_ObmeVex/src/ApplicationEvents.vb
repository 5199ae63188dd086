Namespace My
    ''' <summary>
    ''' Program constants frmMainMDI reads before and during its Load (update key, captions, sign-up
    ''' codes, SMS call-back number, memo interval); set once here, before the main form is made.
    ''' </summary>
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            VAR_PROGRAM_CODE = "ObmeVex"
            VAR_PROGRAM_CODE_MAIN = "ObmeVex"
            VAR_COMPANY_PROGRAMDIV = "ObmeVex"
            VAR_PROGRAM_TITLE = "두탑Order"
            VAR_PROGRAM_CENTER_TEL = "15000000"
            VAR_MEMO_TERM = 60
        End Sub
    End Class
End Namespace
