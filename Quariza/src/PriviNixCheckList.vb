' Manages check boxes created at run time inside the pnContents panel. Each box carries its MyCode
' in Tag. fnAddCheckBox builds and wires each box, fnSetCheck finds a box by comparing code parts,
' and fnSetInit and fnSetClear reset or remove the boxes. Every box's check change or click is
' raised again as this control's own event, with this control as sender. One KeyDown handler
' serves both the panel and every box for the Enter-to-Tab flag.
Imports System.ComponentModel
<DefaultEvent("evSelectItemChange")> _
Public Class PriviNixCheckList
    '보기 형태는 어디까지나... Flowlayout Container 
    '각CheckBox Tag는 MyCode Type
    '전체 지우기
    '전체 CheckFalse
    '특정 내용 체크 하기

    Private blnEnterToTabTF As Boolean = False
    ''' <summary>
    ''' TabIndex follows insertion order, so Tab visits boxes in the order they were added. Tag must
    ''' stay a MyCode because fnSetCheck reads it back through MyCode.fnCtype. With intWidth 0, the
    ''' width is lblTemp's width after it takes the caption, plus 20 pixels; a measured 60 gives 80.
    ''' </summary>
    Public Sub fnAddCheckBox(ByVal strText As String, ByVal codeItem As MyCode, Optional ByVal intWidth As Integer = 0, _
                             Optional ByVal intColorNumber As Integer = -16777216)
        Dim strName As String

        Dim objSelectedCb As New CheckBox
        objSelectedCb.Location = New System.Drawing.Point(0, 0)
        strName = "chk" & codeItem.fnText
        objSelectedCb.Name = strName
        objSelectedCb.Size = New System.Drawing.Size(96, 16)
        objSelectedCb.TabIndex = Me.pnContents.Controls.Count
        objSelectedCb.Tag = codeItem
        objSelectedCb.TabStop = True
        objSelectedCb.Text = strText
        objSelectedCb.UseVisualStyleBackColor = True
        objSelectedCb.ForeColor = System.Drawing.Color.FromArgb(intColorNumber)
        If intWidth > 0 Then
            objSelectedCb.Width = intWidth
        Else
            Me.lblTemp.Text = strText
            intWidth = Me.lblTemp.Width
            objSelectedCb.Width = intWidth + 20
        End If
        ' The panel's KeyDown handler is reused so Enter-to-Tab also works while a box has focus.
        AddHandler objSelectedCb.KeyDown, AddressOf pnContents_KeyDown
        AddHandler objSelectedCb.CheckedChanged, AddressOf rdo_CheckedChanged
        AddHandler objSelectedCb.MouseClick, AddressOf rdo_MouseClick
        Me.pnContents.Controls.Add(objSelectedCb)
    End Sub
    Public ReadOnly Property fnGetCheckBoxs() As Control.ControlCollection
        Get
            Return pnContents.Controls
        End Get
    End Property

    ''' <summary>
    ''' Only boxes whose state actually changes raise CheckedChanged, so this can fire
    ''' evSelectItemChange once per changed box.
    ''' </summary>
    Public Sub fnSetInit(ByVal blnCheckTF As Boolean)
        Dim chkItem As CheckBox
        For Each chkItem In Me.pnContents.Controls
            chkItem.Checked = blnCheckTF
        Next
    End Sub
    ''' <summary>
    ''' Checks only the first box whose first code part equals strCode0 and whose next parts equal
    ''' strCodeEtc in order. Extra parts on the box are ignored, so fnSetCheck("A") matches a box
    ''' coded A, B. Other boxes are left as they are, and a box with too few code parts is skipped.
    ''' </summary>
    Public Sub fnSetCheck(ByVal strCode0 As String, ByVal ParamArray strCodeEtc() As String)
        Dim chkItem As CheckBox
        Dim blnFind As Boolean = False
        For Each chkItem In Me.pnContents.Controls
            blnFind = False
            If MyCode.fnCtype(chkItem.Tag)(0).ToString = strCode0.ToString Then
                blnFind = True
                For i As Integer = 0 To strCodeEtc.Length - 1
                    If MyCode.fnCtype(chkItem.Tag).fnCodeTable.Count < i + 1 Then
                        blnFind = False
                        Exit For
                    Else
                        If MyCode.fnCtype(chkItem.Tag)(i + 1) <> strCodeEtc(i) Then
                            blnFind = False
                            Exit For
                        End If
                    End If
                Next
            End If
            If blnFind = True Then
                chkItem.Checked = True
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Disposing a control removes it from its parent, so the loop always takes the new first item
    ''' until the panel is empty.
    ''' </summary>
    Public Sub fnSetClear()
        Do While Me.pnContents.Controls.Count > 0
            Me.pnContents.Controls(0).Dispose()
        Loop
        Me.pnContents.Controls.Clear()
    End Sub
    Public Property fnSetEnterToTabTF() As Boolean
        Get
            Return blnEnterToTabTF
        End Get
        Set(ByVal value As Boolean)
            blnEnterToTabTF = value
        End Set
    End Property
    Private Sub pnContents_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles pnContents.KeyDown
        If blnEnterToTabTF Then
            If e.KeyData = Keys.Enter Then
                System.Windows.Forms.SendKeys.Send("{TAB}")
                e.Handled = True
            End If
        End If
    End Sub

    Public Event evSelectItemChange(ByVal sender As Object, ByVal e As EventArgs)
    Private Sub rdo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent evSelectItemChange(Me, e)
    End Sub
    Public Event evItemrdo_MouseClick(ByVal sender As Object, ByVal e As EventArgs)
    Private Sub rdo_MouseClick(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent evItemrdo_MouseClick(Me, e)
    End Sub
End Class
