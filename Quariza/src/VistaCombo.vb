' Extends the standard combo box so each item can carry its own colours and a code value. Items
' whose type name is MyCode give their first element as the code; other items are matched and
' drawn by their ToString text. The owner drawing set up in the constructor routes every item
' through OnDrawItem.
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
<System.ComponentModel.DefaultEvent("SelectedIndexChanged")> <System.Drawing.ToolboxBitmap(GetType(ComboBox))> Public Class VistaCombo
    Inherits ComboBox
    Public Sub New()
        InitializeComponent()
        ' Variable owner drawing makes the control call OnDrawItem for each item; without it, the
        ' colour logic there would never run.
        Me.DrawMode = Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ItemHeight = 15
        Me.FlatStyle = Windows.Forms.FlatStyle.Standard
    End Sub

    ''' <summary>
    ''' An empty list clears the selection, and a single item is selected whatever strValue is.
    ''' Otherwise the first match wins, and when nothing matches the current selection stays as it
    ''' was.
    ''' </summary>
    Public Sub fnSetSelectedCode(ByVal strValue As String)
        If Me.Items.Count = 0 Then
            MyBase.SelectedIndex = -1
        ElseIf Me.Items.Count = 1 Then
            MyBase.SelectedIndex = 0
        Else
            For intI As Integer = 0 To Me.Items.Count - 1
                ' Type names are compared upper-cased, so a MyCode item is matched on its element
                ' 0 and anything else on ToString.
                If TypeName(Me.Items(intI)).ToUpper = "MYCODE" Then
                    If CType(Me.Items(intI), MyCode)(0) = strValue Then
                        MyBase.SelectedIndex = intI
                        Exit For
                    End If
                Else
                    If Items(intI).ToString = strValue Then
                        MyBase.SelectedIndex = intI
                        Exit For
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string when the list is empty, nothing is selected or the selected item is
    ''' not a MyCode.
    ''' </summary>
    Public Function fnGetSelectedCode() As String
        Dim strRtn As String = ""
        If Me.Items.Count = 0 Then
            Return ""
        ElseIf MyBase.SelectedIndex = -1 Then
            Return ""
        Else
            Dim selectedCode As MyCode
            If TypeName(SelectedItem).ToUpper = "MYCODE" Then
                selectedCode = SelectedItem
                strRtn = selectedCode(0)
            End If
            Return strRtn
        End If
    End Function

    Protected Overrides Sub OnMeasureItem(ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        MyBase.OnMeasureItem(e)

    End Sub

    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
        MyBase.OnDrawItem(e)
        If e.Index > -1 Then
            Dim itemCode As MyCode
            Dim backBrush As New SolidBrush(Color.White)
            Dim foreBrush As New SolidBrush(Color.Black)
            Dim intTextLeft As Integer = 0
            ' Plain items are wrapped in a new MyCode built from their text, so every item can be
            ' painted through fnBackColor and fnForeColor.
            If TypeName(Items(e.Index)).ToUpper = "MYCODE" Then
                itemCode = Items(e.Index)
            Else
                itemCode = New MyCode(Items(e.Index).ToString)
            End If
            ' Focused items use the system highlight colours. A disabled control overrides either
            ' choice with control greys.
            If (e.State And DrawItemState.Focus) = DrawItemState.Focus Then
                backBrush.Color = SystemColors.Highlight
                foreBrush.Color = SystemColors.HighlightText
            Else
                backBrush.Color = itemCode.fnBackColor
                foreBrush.Color = itemCode.fnForeColor
            End If
            If Me.Enabled = False Then
                backBrush.Color = Color.FromKnownColor(KnownColor.Control)
                foreBrush.Color = Color.FromKnownColor(KnownColor.ControlDark)
            End If

            If (e.State And DrawItemState.ComboBoxEdit) = DrawItemState.ComboBoxEdit Then
                intTextLeft = 0
            End If

            e.Graphics.FillRectangle(backBrush, e.Bounds.X + intTextLeft, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
            e.Graphics.DrawString(itemCode.ToString, Font, foreBrush, e.Bounds.X + intTextLeft, e.Bounds.Y)
            backBrush.Dispose()
            foreBrush.Dispose()
            e.DrawFocusRectangle()
        End If
    End Sub
End Class
