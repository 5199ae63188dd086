Partial Public Class frmReportsList
    Inherits ObmeVex.frm1MdiChildParentNew

    'Update 시점에 모델 자료구조 필드에서 클라이언트 UI로 복구할 자료 처리
    'Update에서 화면 갱신 처리
    Public Overrides Sub fnFormUpdate(ByVal intUpdateItem As frmMainMDI.UpdateFlage)

        ' Only the All flag is handled here. Any other UpdateFlage value falls through and leaves
        ' this form as it is, so a narrower flag needs its own Case before it refreshes anything.
        Select Case intUpdateItem
            Case frmMainMDI.UpdateFlage.All
                ' This override reloads only the left-hand list. The report grid columns declared
                ' above are not touched here.
                fnUpdateListLeft() 'Update 시 리스트 갱신
        End Select

    End Sub

End Class
