''' <summary>
''' Holds one colour, shown as the background of the pnColor swatch, and lets the user change it
''' through a colour dialog opened from the button or the swatch. The colour can be read and written
''' as a Color, an ARGB integer, "R, G, B" text or "#RRGGBB" text. Each setter compares first and
''' raises evColorChange only when the colour differs. fnSetColorType switches between background
''' and text mode, which also resets the colour.
''' </summary>
<System.ComponentModel.DefaultEvent("evColorChange")> _
Public Class PriviNixColorSelecter2

    ''' <summary>
    ''' Sender is always this control; e is the click's arguments after the dialog, and Nothing when
    ''' a property setter made the change.
    ''' </summary>
    Public Event evColorChange(sender As Object, e As EventArgs)
    Private Sub btnItem_Click(sender As Object, e As EventArgs) Handles btnItem.Click, pnColor.Click
        Try
            ' Cancel changes nothing, but OK always sets the colour and raises the event, even
            ' when the colour is unchanged.
            Me.ColorDialog1.Color = Me.pnColor.BackColor
            If Me.ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.pnColor.BackColor = Me.ColorDialog1.Color
                RaiseEvent evColorChange(Me, e)
            End If
        Catch ex As Exception
            Throw New Exception("PriviNixColorSelecter2:btnItem_Click:0" & ex.Message & vbCrLf, ex)
        End Try
    End Sub
    Public Property fnSetColor() As System.Drawing.Color
        Get
            Return Me.pnColor.BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            If Not Me.pnColor.BackColor = value Then
                Me.pnColor.BackColor = value
                RaiseEvent evColorChange(Me, Nothing)
            End If
        End Set
    End Property
    ''' <summary>
    ''' The integer includes alpha, so -65536 (&amp;HFFFF0000) gives opaque red while &amp;HFF0000
    ''' gives red with alpha 0.
    ''' </summary>
    Public Property fnSetColorArge() As Integer
        Get
            Return Me.pnColor.BackColor.ToArgb()
        End Get
        Set(ByVal value As Integer)
            If Not Me.pnColor.BackColor = System.Drawing.Color.FromArgb(value) Then
                Me.pnColor.BackColor = System.Drawing.Color.FromArgb(value)
                RaiseEvent evColorChange(Me, Nothing)
            End If
        End Set
    End Property
    Public Property fnSetColorRGB() As String
        Get
            ' Channels are joined with a comma and a space, as in "255, 128, 0"; the setter
            ' accepts this text back because IsNumeric and CInt tolerate the spaces.
            Return Me.pnColor.BackColor.R & ", " & Me.pnColor.BackColor.G & ", " & Me.pnColor.BackColor.B
        End Get
        Set(ByVal value As String)
            ' Three parts are used only if all are numeric; a channel outside 0 to 255 makes
            ' FromArgb throw.
            If value.Split(","c).Length = 3 Then
                If IsNumeric(value.Split(","c)(0)) And IsNumeric(value.Split(","c)(1)) And IsNumeric(value.Split(","c)(2)) Then
                    If Not Me.pnColor.BackColor = System.Drawing.Color.FromArgb(CInt(value.Split(","c)(0)), CInt(value.Split(","c)(1)), CInt(value.Split(","c)(2))) Then
                        Me.pnColor.BackColor = System.Drawing.Color.FromArgb(CInt(value.Split(","c)(0)), CInt(value.Split(","c)(1)), CInt(value.Split(","c)(2)))
                        RaiseEvent evColorChange(Me, Nothing)
                    End If
                End If
            Else
                ' Text that is neither three comma parts nor "#RRGGBB" is ignored. Substring(0, 1)
                ' is evaluated only when the length is 7. For example, "#FF8000" gives 255,
                ' 128, 0.
                If value.Length = 7 AndAlso value.Substring(0, 1) = "#" Then
                    If Not Me.pnColor.BackColor = System.Drawing.Color.FromArgb(CInt("&H" & value.Substring(1, 2)), CInt("&H" & value.Substring(3, 2)), CInt("&H" & value.Substring(5, 2))) Then
                        Me.pnColor.BackColor = System.Drawing.Color.FromArgb(CInt("&H" & value.Substring(1, 2)), CInt("&H" & value.Substring(3, 2)), CInt("&H" & value.Substring(5, 2)))
                        RaiseEvent evColorChange(Me, Nothing)
                    End If
                End If
            End If
        End Set
    End Property
    Public Property fnSetColorRGB16() As String
        Get
            ' Each channel is prefixed with "00" and cut to its last two characters, so the result
            ' is always seven characters long. The setter goes through fnSetColorRGB, so "R, G, B"
            ' text works here too.
            Return "#" & Strings.Right("00" & DF.fnConvertNumber10to16(CStr(Me.pnColor.BackColor.R)), 2) _
                    & Strings.Right("00" & DF.fnConvertNumber10to16(CStr(Me.pnColor.BackColor.G)), 2) _
                    & Strings.Right("00" & DF.fnConvertNumber10to16(CStr(Me.pnColor.BackColor.B)), 2)
        End Get
        Set(ByVal value As String)
            Me.fnSetColorRGB = value
        End Set
    End Property
    ''' <summary>
    ''' xmlColor shares value 2 with ForeColor, so fnSetColorType treats it exactly as ForeColor.
    ''' </summary>
    Public Enum ColorType
        BackColor = 1
        ForeColor = 2
        ' The designers' name for the text colour a division is shown in.
        xmlColor = ForeColor
    End Enum
    ''' <summary>
    ''' The swatch colour is reset only when fnSetColorType is assigned, not by this initial value.
    ''' </summary>
    Private clrType As ColorType = ColorType.ForeColor
    Public Property fnSetColorType() As ColorType
        Get
            Return Me.clrType
        End Get
        Set(ByVal value As ColorType)
            ' Assigning the type always overwrites the colour with the system window or
            ' window-text colour and raises no evColorChange, even if the type is unchanged, so
            ' set the type before the colour. It also picks button image 0 or 1 and a tooltip
            ' reading background colour or text colour.
            Me.clrType = value
            Select Case Me.clrType
                Case ColorType.BackColor
                    Me.btnItem.ImageIndex = 0
                    Me.pnColor.BackColor = SystemColors.Window
                    Me.ToolTip1.SetToolTip(Me.btnItem, "배경색")
                Case ColorType.ForeColor
                    Me.btnItem.ImageIndex = 1
                    Me.pnColor.BackColor = SystemColors.WindowText
                    Me.ToolTip1.SetToolTip(Me.btnItem, "글자색")
            End Select
        End Set
    End Property
End Class
