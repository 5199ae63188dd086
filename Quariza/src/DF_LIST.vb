Imports System.Windows.Forms

''' <summary>
''' One sorter is shared by every ListView that uses this module. The last sorted column and
''' direction carry over between lists, so a click on the same column index in another list can flip
''' its order.
''' </summary>
Module DF_LIST
    ' 리스트뷰어 Sort용
    Private lvwColumnSorter As ListViewColumnSorter = New ListViewColumnSorter

    ''' <summary>
    ''' 리스트뷰어 자동 Sorter (SortMode = Automatic)
    ''' </summary>
    ''' <param name="lvSorter"></param>
    ''' <param name="e"></param>
    ''' <param name="SortTF"></param>
    ''' <remarks>
    ''' 참고>>
    ''' Private Sub fnListviewColSort(sender As Object, e As ColumnClickEventArgs) Handles Listview1.ColumnClick
    '''     Call fnListViewAutoSort(Me.Listview1, e, True)
    ''' End Sub
    ''' </remarks>
    Public Sub fnListViewAutoSort(lvSorter As ListView, e As System.Windows.Forms.ColumnClickEventArgs, ByVal SortTF As Boolean)
        ' Defaults: toggle the direction when the same column is clicked again, and sort ascending
        ' on a new column.
        Call fnListViewAutoSort(lvSorter, e, SortTF, True)
    End Sub

    ''' <summary>
    ''' 리스트뷰어 자동 Sorter (SortMode = Automatic)
    ''' </summary>
    ''' <param name="lvSorter"></param>
    ''' <param name="e"></param>
    ''' <param name="SortTF"></param>
    ''' <param name="OrderConvertTF"></param>
    ''' <remarks>
    ''' 참고>>
    ''' Private Sub fnListviewColSort(sender As Object, e As ColumnClickEventArgs) Handles Listview1.ColumnClick
    '''     Call fnListViewAutoSort(Me.Listview1, e, True)
    ''' End Sub
    ''' </remarks>
    Public Sub fnListViewAutoSort(lvSorter As ListView, e As System.Windows.Forms.ColumnClickEventArgs, ByVal SortTF As Boolean, ByVal OrderConvertTF As Boolean)
        Call fnListViewAutoSort(lvSorter, e, SortTF, OrderConvertTF, True)
    End Sub

    ''' <summary>
    ''' 리스트뷰어 자동 Sorter (SortMode = Automatic)
    ''' </summary>
    ''' <param name="lvSorter"></param>
    ''' <param name="e"></param>
    ''' <param name="SortTF"></param>
    ''' <param name="OrderConvertTF"></param>
    ''' <param name="blnAscendingTF"></param>
    ''' <remarks>
    ''' 참고>>
    ''' Private Sub fnListviewColSort(sender As Object, e As ColumnClickEventArgs) Handles Listview1.ColumnClick
    '''     Call fnListViewAutoSort(Me.Listview1, e, True)
    ''' End Sub
    ''' </remarks>
    Public Sub fnListViewAutoSort(lvSorter As ListView, e As System.Windows.Forms.ColumnClickEventArgs,
                              ByVal SortTF As Boolean, ByVal OrderConvertTF As Boolean, ByVal blnAscendingTF As Boolean)
        Try
            ' Set the ListViewItemSorter property to a new ListViewItemComparer
            ' object. Setting this property immediately sorts the
            ' ListView using the ListViewItemComparer object.
            lvSorter.ListViewItemSorter = lvwColumnSorter

            ' With SortTF False only the column changes; the direction stays as left by the
            ' previous call.
            If SortTF Then
                ' Determine whether the column is the same as the last column clicked.
                If e.Column = lvwColumnSorter.fnSortColumn Then
                    ' Reverse the current sort direction for this column.
                    If OrderConvertTF Then
                        ' When toggling, any direction other than Ascending switches to Ascending.
                        If lvwColumnSorter.fnOrder = SortOrder.Ascending And OrderConvertTF = True Then
                            lvwColumnSorter.fnOrder = SortOrder.Descending
                        Else
                            lvwColumnSorter.fnOrder = SortOrder.Ascending
                        End If
                    Else
                        ' With toggling off, clicking the same column again forces the direction
                        ' given by blnAscendingTF.
                        If blnAscendingTF Then
                            lvwColumnSorter.fnOrder = SortOrder.Ascending
                        Else
                            lvwColumnSorter.fnOrder = SortOrder.Descending
                        End If

                    End If

                Else
                    ' Set the column number that is to be sorted; default to ascending.
                    lvwColumnSorter.fnSortColumn = e.Column
                    If blnAscendingTF Then
                        lvwColumnSorter.fnOrder = SortOrder.Ascending
                    Else
                        lvwColumnSorter.fnOrder = SortOrder.Descending
                    End If

                End If

            Else
                ' Set the column number that is to be sorted; default to ascending.
                lvwColumnSorter.fnSortColumn = e.Column
            End If
            ' Perform the sort with these new sort options.
            lvSorter.Sort()
            ' The sorter is detached after sorting so that items added later are not sorted on
            ' insert and keep their added order.
            lvSorter.ListViewItemSorter = Nothing
        Catch ex As Exception
            ' The module name is prefixed to the inner message, and the original exception is kept
            ' as InnerException.
            Throw New Exception("DF_LIST:fnListViewAutoSort" & ex.Message & vbNewLine & "", ex)
        Finally

        End Try

    End Sub


End Module
