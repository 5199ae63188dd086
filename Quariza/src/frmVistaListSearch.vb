' Searches or filters a VistaList's items by a keyword from a small dialog kept above other
' windows. Radio value "1" filters: rows where no column contains the keyword are removed, then
' the form closes. Radio value "2" steps the selection forward or backward to the next matching
' row, and offers to wrap around when it reaches either end. Every close goes through FormClosing,
' which clears the list's frmFind reference.
Imports System.Windows.Forms
Imports system.Runtime.InteropServices
Imports Quariza.DF
Public Class frmVistaListSearch
    ''' <summary>
    ''' The list being searched. Items are read, selected and removed on it directly, and its
    ''' frmFind reference is cleared when this form closes.
    ''' </summary>
    Dim lvTarget As VistaList

    Public Sub New(ByVal lvList As VistaList)
        ' 디자이너에서 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하십시오.
        lvTarget = lvList
    End Sub

    ''' <summary>
    ''' intStep is 1 for forward and -1 for backward. The scan starts one row past the current
    ''' selection in that direction, or at the first or last row when nothing is selected, and stops
    ''' at the last or first row. Example: with 10 rows and row 4 selected, step -1 scans rows 3
    ''' down to 0.
    ''' </summary>
    Private Sub fnFind_Search(ByVal intStep As Integer)
        Dim intListSelectIdx As Integer = -1
        Dim intLooptStopNum As Integer = -1
        Dim boolFind As Boolean = False

        Try
            If intStep > 0 Then

                If lvTarget.SelectedItems.Count > 0 Then
                    intListSelectIdx = lvTarget.SelectedItems.Item(0).Index + 1
                Else
                    intListSelectIdx = 0
                End If
                intLooptStopNum = lvTarget.Items.Count - 1
            Else
                If lvTarget.SelectedItems.Count > 0 Then
                    intListSelectIdx = lvTarget.SelectedItems.Item(0).Index - 1
                Else
                    intListSelectIdx = lvTarget.Items.Count - 1
                End If

                intLooptStopNum = 0
            End If

            Dim lviSubItem As ListViewItem.ListViewSubItem

            ' Deselecting every row first is what makes the wrap-around work. When the user agrees
            ' to search again, the recursive call finds no selection and starts from the first row
            ' going forward, or from the last row going backward.
            For Each lvItem As ListViewItem In lvTarget.Items
                lvItem.Selected = False
            Next

            ' If the selection already sits on the last row going forward, or on the first row
            ' going backward, the start lies past the stop. The loop then runs zero times and goes
            ' straight to the wrap-around prompt.
            For intIndex As Integer = intListSelectIdx To intLooptStopNum Step intStep
                For intColumnIndex As Integer = 0 To lvTarget.Columns.Count - 1
                    lviSubItem = lvTarget.Items(intIndex).SubItems(intColumnIndex)

                    ' InStr returns a 1-based position, or 0 when the keyword is absent, so any
                    ' positive value means the cell contains the keyword.
                    If InStr(lviSubItem.Text, txtKeyword.Text) > 0 Then
                        intListSelectIdx = intIndex
                        boolFind = True
                        Exit For
                    End If
                    lviSubItem = Nothing
                Next
                If boolFind Then Exit For
            Next
            If boolFind Then
                ' EnsureVisible scrolls the list so the matched row is on screen.
                lvTarget.Items.Item(intListSelectIdx).Selected = True
                lvTarget.EnsureVisible(intListSelectIdx)
            Else
                If intStep > 0 Then
                    If fnMessageBox(MessageType.MsgEtcQuestion, "마지막까지 검색하였습니다. 처음부터 다시 검색하시겠습니까?") Then
                        fnFind_Search(intStep)
                    End If
                Else
                    If fnMessageBox(MessageType.MsgEtcQuestion, "처음까지 검색하였습니다. 마지막부터 다시 검색하시겠습니까?") Then
                        fnFind_Search(intStep)
                    End If
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
        End Try
    End Sub
    Private Sub fnFind_Filter()
        Dim boolFind As Boolean = False
        Dim lviSubItem As ListViewItem.ListViewSubItem
        Try
            ' The loop runs from the last index down to 0, so RemoveAt only shifts rows that were
            ' already checked.
            For intIndex As Integer = lvTarget.Items.Count - 1 To 0 Step -1
                boolFind = False
                For intColumnIndex As Integer = 0 To lvTarget.Columns.Count - 1
                    lviSubItem = lvTarget.Items(intIndex).SubItems(intColumnIndex)
                    If InStr(lviSubItem.Text, txtKeyword.Text) > 0 Then
                        boolFind = True
                        Exit For
                    End If
                    lviSubItem = Nothing
                Next
                If boolFind = False Then
                    lvTarget.Items.RemoveAt(intIndex)
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
        End Try
    End Sub

    Private Sub frmVistaListSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TopMost = True
    End Sub

    Private Sub frmVistaListSearch_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        lvTarget.frmFind = Nothing
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim RadioValue As Object = fnGetRadioValue(rdoDiv)

        ' In filter mode, fnFindComplite is called on the list after filtering. The dialog then
        ' closes through fnFormClose on the list's frmFind reference.
        If RadioValue = "1" Then
            fnFind_Filter()
            lvTarget.fnFindComplite()
            lvTarget.frmFind.fnFormClose()
        ElseIf RadioValue = "2" Then
            fnFind_Search(1)
        End If
    End Sub

    Private Sub btnPre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPre.Click
        Dim RadioValue As Object = fnGetRadioValue(rdoDiv)

        ' Filtering has no direction, so this button filters the same way. It closes the form
        ' directly, without calling fnFindComplite.
        If RadioValue = "1" Then
            fnFind_Filter()
            Me.Close()
        ElseIf RadioValue = "2" Then
            fnFind_Search(-1)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        lvTarget.frmFind = Nothing
        Me.Close()
    End Sub
    ''' <summary>
    ''' Clears the list's frmFind reference and closes the form. btnNext reaches this method through
    ''' that reference.
    ''' </summary>
    Public Sub fnFormClose()
        lvTarget.frmFind = Nothing
        Me.Close()
    End Sub

End Class
