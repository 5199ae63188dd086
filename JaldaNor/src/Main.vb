Imports System.IO
Module MAIN

    Sub Main(ByVal args As String())

        ' The returned array includes this process. So when two or more processes share the name,
        ' the loop reaches a still-running entry and End terminates this instance.
        If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
            For Each Prc As Process In Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)
                If Prc.HasExited = False Then
                    End
                End If
            Next
        End If

        Application.EnableVisualStyles()
        System.Windows.Forms.Application.DoEvents()

        Try

            If args.Length = 0 Then
                PROJECT_CODE = ""
                LAST_PROCESS = ""
            Else

                ' The first argument is always the project code. The second is kept only if it
                ' contains ".EXE" in any case, and the third goes to strETC_PARA. Any argument
                ' equal to "-R" turns on restore mode, including the first.
                PROJECT_CODE = args(0)
                If args.Length > 1 Then
                    If InStr(args(1).ToUpper, ".EXE") <> 0 Then
                        LAST_PROCESS = args(1)
                    End If
                End If

                If args.Length > 2 Then
                    strETC_PARA = args(2)
                End If

                For Each arg As String In args
                    Select Case arg.ToUpper
                        Case "-R"
                            RESTORE_MODE = True
                        Case Else

                    End Select
                Next
            End If

        Catch ex As Exception
            Call fnErrorReport("MAIN", ex)
        End Try


        Try
            ' WebDownloader saves downloaded files into this Update folder under the startup path,
            ' so it must exist first.
            If Not Directory.Exists(Application.StartupPath & "\Update") Then
                Directory.CreateDirectory(Application.StartupPath & "\Update")
            End If
        Catch ex As Exception
            fnErrorReport("MAIN", ex)
        End Try

        Try
            ' With no project code given, every Project row whose executable sits beside this
            ' program overwrites the previous match, so the last match wins. Finding one also
            ' forces restore mode.
            If PROJECT_CODE.Length = 0 Then
                Dim ds As DataSet
                ds = New DataSet("UpdateList")
                Dim ProjectCode As String = ""
                ds.ReadXml(PROGRAM_LIST_ADDRESS)
                For Each row As DataRow In ds.Tables("Project").Rows
                    ProjectCode = row("ProgramCode").ToString
                    ' For example, a row "VitaminCrm2" checks VitaminCrm.exe and, if it exists,
                    ' sets PROJECT_CODE to "VITAMINCRM" and LAST_PROCESS to "VitaminCrm.exe".
                    If ProjectCode = "VitaminCrm2" Then ProjectCode = "VitaminCrm"
                    If File.Exists(Application.StartupPath & "\" & ProjectCode & ".exe") Then
                        PROJECT_CODE = ProjectCode.ToUpper
                        LAST_PROCESS = ProjectCode & ".exe"
                    End If
                Next
                If PROJECT_CODE.Length > 0 Then RESTORE_MODE = True
            End If
        Catch ex As Exception
            Call fnErrorReport("MAIN", ex)
        End Try


        Try
            ' Each earlier step logs its own failure and continues, so the dialog is still shown
            ' even when argument parsing, folder creation or list reading failed.
            Dim frmAutoUpdater As New frmAutoUpdater
            frmAutoUpdater.ShowDialog()
        Catch ex As Exception
            Call fnErrorReport("MAIN", ex)
        End Try
    End Sub

End Module
