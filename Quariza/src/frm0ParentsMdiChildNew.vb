''' <summary>
''' Saves and restores this form's window placement in an XML file under the application's startup
''' folder. On load, if the file exists, it maximizes the form when the shared MaxForm flag is 1.
''' Otherwise it applies this form's saved FormSize rows, deletes them, and writes the file back. On
''' closing, it re-reads the file, sets the flag, and appends a row with the current bounds unless
''' the form is maximized. Both handlers do nothing when the file is missing and swallow any
''' exception.
''' </summary>
Public Class frm0ParentsMdiChildNew

    Private Sub frm0ParentsMdiChildNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Me.DesignMode Then Return
        Try

            If IO.File.Exists(XmlFileName) = True Then

                dsFormSize.ReadXml(XmlFileName)

                ' MaxForm holds a single flag in row 0 for every form, so when it is set, this
                ' form's rows are neither applied nor deleted.
                If dsFormSize.Tables("MaxForm").Rows(0).Item(0) = 1 Then
                    Me.WindowState = FormWindowState.Maximized
                Else


                    Dim rowNowForm As DataRow
                    For Each rowNowForm In dsFormSize.Tables("FormSize").Select("FormName='" & Me.Name & "'")
                        ' Only positive values are applied, so a row with X = 0 keeps the default
                        ' location.
                        If rowNowForm("LocationX") > 0 And rowNowForm("LocationY") > 0 Then Me.Location = New Point(CInt(rowNowForm("LocationX")), CInt(rowNowForm("LocationY")))
                        If rowNowForm("SizeWidth") > 0 And rowNowForm("SizeHeight") > 0 Then Me.Size = New Size(CInt(rowNowForm("SizeWidth")), CInt(rowNowForm("SizeHeight")))
                        ' Removing the row, which the write below saves, stops rows from piling
                        ' up, since closing appends a fresh one.
                        rowNowForm.Delete()
                    Next

                End If

                dsFormSize.WriteXml(XmlFileName)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Dim dsFormSize As New DataSet("FormConfig")
    Dim XmlFileName As String = Application.StartupPath & "\XML\FormSize.xml"


    Private Sub frm0ParentsMdiChildNew_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try

            ' Saving only happens when the file already exists; it is read again here so other
            ' forms' saved rows are kept. Otherwise nothing is written.
            If IO.File.Exists(XmlFileName) = True Then
                ' A new DataSet avoids merging the file's rows into those already loaded.
                dsFormSize = New DataSet("FormConfig")
                dsFormSize.ReadXml(XmlFileName)

                '폼 사이즈 및 최대화 정보를 Xml 파일에 기록합니다.
                If Me.WindowState = FormWindowState.Maximized Then
                    dsFormSize.Tables("MaxForm").Rows(0).Item(0) = 1
                Else
                    dsFormSize.Tables("MaxForm").Rows(0).Item(0) = 0
                    Dim rowNewForm As DataRow = dsFormSize.Tables("FormSize").NewRow
                    ' RestoreBounds gives the normal-state rectangle while the form is minimized.
                    Dim rctBounds As Rectangle = If(Me.WindowState = FormWindowState.Minimized, Me.RestoreBounds, Me.Bounds)
                    With rowNewForm
                        .Item("FormName") = Me.Name
                        .Item("LocationX") = rctBounds.X
                        .Item("LocationY") = rctBounds.Y
                        .Item("SizeWidth") = rctBounds.Width
                        .Item("SizeHeight") = rctBounds.Height
                    End With

                    dsFormSize.Tables("FormSize").Rows.Add(rowNewForm)
                End If
                dsFormSize.WriteXml(XmlFileName)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnParentClose_Click(sender As Object, e As EventArgs) Handles btnParentClose.Click
        Me.Close()
    End Sub

    Friend dtDataTable As New DataTable
    Friend blnFormLoadComplete As Boolean = False
    ''' <summary>
    ''' This does nothing here; derived forms override it.
    ''' </summary>
    Public Overridable Sub fnFormUpdate(intUpdateItem) '강제로 Form Update를 발생시킨다.
    End Sub

End Class
