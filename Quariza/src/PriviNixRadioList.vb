''' <summary>
''' Builds a row of radio buttons at run time inside pnContents and reports which one is chosen.
''' fnAddRadio creates each button, stores its MyCode in Tag and wires its key, check and click
''' handlers. fnGetCode and fnGetText read the checked button, fnSetCode checks one by matching its
''' code values, and fnSetClear disposes them all. Each loop casts every panel control to
''' RadioButton, so the panel must hold only these buttons. Selection changes and clicks are
''' re-raised with this control as sender.
''' </summary>
<System.ComponentModel.DefaultEvent("evSelectItemChange")> _
Public Class PriviNixRadioList
    Private blnEnterToTabTF As Boolean = False

    Public Delegate Sub evSelectItemChangeEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event evSelectItemChange As evSelectItemChangeEventHandler

    Public Delegate Sub evItemrdo_MouseClickEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event evItemrdo_MouseClick As evItemrdo_MouseClickEventHandler


    Public Sub fnAddRadio(ByVal strText As String, ByVal codeItem As MyCode, Optional ByVal intWidth As Integer = 0, Optional ByVal intColorNumber As Integer = -16777216)
        Dim rdoItem As New RadioButton

        rdoItem.Location = New System.Drawing.Point(0, 0)
        rdoItem.Name = "rdo" & codeItem.fnText
        rdoItem.Size = New System.Drawing.Size(96, 16)
        ' The count is taken before the add, so tab order matches order of addition, starting at
        ' 0.
        rdoItem.TabIndex = Me.pnContents.Controls.Count
        ' Tag carries the MyCode that fnGetCode returns and fnSetCode matches against.
        rdoItem.Tag = codeItem
        rdoItem.TabStop = True
        rdoItem.Text = strText
        rdoItem.UseVisualStyleBackColor = True
        ' intColorNumber is read as a packed ARGB integer.
        rdoItem.ForeColor = Color.FromArgb(intColorNumber)

        If intWidth > 0 Then
            rdoItem.Width = intWidth
        Else
            ' With no width given, lblTemp serves as a ruler: its width after taking the text,
            ' plus 20, becomes the button width.
            Me.lblTemp.Text = strText
            intWidth = lblTemp.Width
            rdoItem.Width = intWidth + 20
        End If

        ' Each button shares the panel's Enter-to-Tab handler, since keys go to the focused button
        ' rather than to the panel.
        AddHandler rdoItem.KeyDown, AddressOf pnContents_KeyDown
        AddHandler rdoItem.CheckedChanged, AddressOf rdo_CheckedChanged
        AddHandler rdoItem.MouseClick, AddressOf rdo_MouseClick
        Me.pnContents.Controls.Add(rdoItem)

        If Me.pnContents.Controls.Count = 1 Then
        End If


    End Sub

    Public ReadOnly Property fnGetCode() As MyCode
        Get
            ' Stays Nothing when no button is checked; otherwise the first checked button in panel
            ' order wins.
            Dim codeSelect As MyCode = Nothing

            For Each rdoRadio As RadioButton In pnContents.Controls
                If rdoRadio.Checked = True Then
                    codeSelect = rdoRadio.Tag
                    Exit For
                End If
            Next

            Return codeSelect
        End Get
    End Property

    Public ReadOnly Property fnGetText() As String
        Get
            ' Stays empty when no button is checked.
            Dim strText As String = ""

            For Each rdoRadio As RadioButton In pnContents.Controls
                If rdoRadio.Checked = True Then
                    strText = rdoRadio.Text
                    Exit For
                End If
            Next

            Return strText
        End Get
    End Property

    Public ReadOnly Property fnGetPanel() As Panel
        Get
            Return pnContents
        End Get
    End Property

    ''' <summary>
    ''' Everything is unchecked first, so no match leaves nothing selected. When the Count check
    ''' fails, that radio is skipped and the search goes on.
    ''' </summary>
    Public Sub fnSetCode(ByVal strCode0 As String, ByVal ParamArray strCodeEtc() As String)
        Dim blnFinded As Boolean = False

        For Each rdoRadio As RadioButton In pnContents.Controls
            rdoRadio.Checked = False
        Next

        For Each rdoRadio As RadioButton In pnContents.Controls

            blnFinded = False

            ' Element 0 of the code must equal strCode0, and each extra argument must equal the
            ' next element: fnSetCode("A", "B") needs element 0 to be "A" and element 1 to be "B".
            If MyCode.fnCtype(rdoRadio.Tag)(0).ToString = strCode0.ToString Then
                blnFinded = True

                For intStep As Integer = 0 To strCodeEtc.Length - 1
                    If MyCode.fnCtype(rdoRadio.Tag).fnCodeTable.Count < intStep + 1 Then
                        blnFinded = False
                        Exit For
                    ElseIf MyCode.fnCtype(rdoRadio.Tag)(intStep + 1) <> strCodeEtc(intStep) Then
                        blnFinded = False
                        Exit For
                    End If
                Next
            End If

            If blnFinded Then
                ' Checking raises CheckedChanged, so evSelectItemChange fires for the match; the
                ' unchecking pass above raises nothing, because rdo_CheckedChanged ignores
                ' unchecked buttons.
                rdoRadio.Checked = True
                Exit For
            End If
        Next
    End Sub

    Public Sub fnSetClear()
        ' Disposing a control takes it out of its parent's collection, so Count falls on each pass
        ' and the loop ends.
        Do While pnContents.Controls.Count > 0
            pnContents.Controls(0).Dispose()
        Loop
        pnContents.Controls.Clear()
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
        ' Enter becomes Tab only while fnSetEnterToTabTF is True.
        If blnEnterToTabTF = True Then
            If e.KeyData = Keys.Enter Then
                SendKeys.Send("{TAB}")
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub rdo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' CheckedChanged fires for both the button losing the check and the one gaining it; only
        ' the one gaining it raises, so each change gives one event.
        If CType(sender, RadioButton).Checked Then
            RaiseEvent evSelectItemChange(Me, e)
        End If
    End Sub

    Private Sub rdo_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A click raises the event only if the clicked button is checked afterwards.
        If CType(sender, RadioButton).Checked Then
            RaiseEvent evItemrdo_MouseClick(Me, e)
        End If
    End Sub
End Class
