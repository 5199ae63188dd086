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

            ' Mono's settings provider saves a setting still at its default as an empty value, so the
            ' first My.Settings.Save would wipe SET_START_MENU and the others; each is set to the
            ' value it holds, which Mono then saves as it is. A settings file that cannot be read is
            ' left to frmMainMDI_Load's settings check, which resets it.
            Try
                For Each prop As System.Configuration.SettingsProperty In My.Settings.Properties
                    My.Settings(prop.Name) = My.Settings(prop.Name)
                Next
            Catch ex As System.Configuration.ConfigurationException
            End Try
        End Sub
    End Class
End Namespace
