' Paints a Windows Forms button entirely by hand: a chamfered two-tone border, a vertical gradient
' face and an optional image with text beside it. No hover or press state is stored between
' paints. OnPaint reads the live cursor position and mouse buttons each time to pick normal, hot,
' pressed or disabled colors, so the mouse and focus overrides only force a repaint. Four
' protected gap fields shift the text and image, and a flag switches the border between light and
' dark gray. The two image helpers return new bitmaps that the caller must dispose.
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Windows.Forms
Public Class PriviNixButtonTop
    Inherits Button

    ''' <summary>
    ''' Pixel offsets read only in OnPaint. GapX moves the text only when there is no image, GapY
    ''' always moves the text, and the image gaps move the image, which also moves the text beside
    ''' it.
    ''' </summary>
    Protected GapX As Integer = 0
    Protected GapY As Integer = 0
    Protected GapImageX As Integer = 0
    Protected GapImageY As Integer = 0

    ''' <summary>
    ''' When False, OnPaint makes the border pens 100 levels darker (see intSoftButtonStyle).
    ''' </summary>
    Private blnSoftButtonTF As Boolean = False


    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>문자 X좌표 조절</summary>
    Public Property SetXGap() As Integer
        Get
            Return GapX
        End Get
        Set(ByVal value As Integer)
            ' Setters only store the value and nothing invalidates here, so a change appears on
            ' the next repaint.
            GapX = value
        End Set
    End Property
    ''' <summary>문자 Y좌표 조절</summary>
    Public Property SetYGap() As Integer
        Get
            Return GapY
        End Get
        Set(ByVal value As Integer)
            GapY = value
        End Set
    End Property
    ''' <summary>이미지 X좌표 조절</summary>
    Public Property SetImageXGap() As Integer
        Get
            Return GapImageX
        End Get
        Set(ByVal value As Integer)
            GapImageX = value
        End Set
    End Property
    ''' <summary>이미지 Y좌표 조절</summary>
    Public Property SetImageYGap() As Integer
        Get
            Return GapImageY
        End Get
        Set(ByVal value As Integer)
            GapImageY = value
        End Set
    End Property
    ''' <summary>버튼 스타일 변환, 기본 버튼과 소프트 버튼</summary>
    Public Property fnSoftButton() As Boolean
        Get
            Return blnSoftButtonTF
        End Get
        Set(ByVal value As Boolean)
            blnSoftButtonTF = value
        End Set
    End Property
    ''' <summary>
    ''' Hover state is worked out from the cursor during painting, so each of these overrides just
    ''' forces a repaint after the base handling.
    ''' </summary>
    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            MyBase.OnMouseEnter(e)
            Me.Invalidate()
    End Sub
    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            Me.Invalidate()
    End Sub
    Protected Overrides Sub OnMouseMove(ByVal mevent As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseMove(mevent)
            Me.Invalidate()
    End Sub
    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e)
            Me.Invalidate()
    End Sub
    ''' <summary>
    ''' Colors depend on the state checked below, and every pen, brush and format made here is
    ''' disposed at the end, so a new early return would have to dispose them too.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim rcButton As New Rectangle(New Point(0, 0), Me.Size)
        Dim rcInside As Rectangle = rcButton
        Dim ptTopLineArray(3) As Point
        Dim ptBottomLineArray(5) As Point
        Dim ptArrowArray(2) As PointF

        Dim rcFocus As Rectangle = rcButton
        Dim rcInsideTop As Rectangle = rcButton

        ' 0 for the soft style, -100 otherwise. It is added to each gray channel, so 219 becomes
        ' 119 and the border gets darker. The hot and disabled states set fixed colors and ignore
        ' it.
        Dim intSoftButtonStyle As Integer = IIf(blnSoftButtonTF = True, 0, -100)

        Dim brushClearColor As New SolidBrush(Color.White)
        Dim penTopColor As New Pen(Color.FromArgb(219 + intSoftButtonStyle, 219 + intSoftButtonStyle, 219 + intSoftButtonStyle))
        Dim penBottomColor As New Pen(Color.FromArgb(202 + intSoftButtonStyle, 202 + intSoftButtonStyle, 202 + intSoftButtonStyle))
        Dim penFocusColor As New Pen(Color.FromArgb(160, 160, 160))
        Dim brushInsideColor As LinearGradientBrush
        Dim blnHot As Boolean = False
        Dim blnClick As Boolean = False
        Dim stringFormat As New StringFormat
        Dim stringFormatLeft As New StringFormat
        Dim brushForeColor As New SolidBrush(MyBase.ForeColor)
        Dim brushForeColorFocus As New SolidBrush(Color.White)
        Dim tempColor As Color = Color.White
        Dim intStringPos As Integer = 0

        stringFormat.Alignment = StringAlignment.Center
        stringFormat.LineAlignment = StringAlignment.Center
        stringFormatLeft.Alignment = StringAlignment.Near
        stringFormatLeft.LineAlignment = StringAlignment.Center

        ' Clamps to a minimum of 8 so the chamfer points and the pressed gradient height below
        ' stay in order on tiny buttons. rcFocus and rcInsideTop were copied before this clamp and
        ' keep the real size.
        If rcButton.Width < 8 Then
            rcButton.Width = 8
        End If

        If rcButton.Height < 8 Then
            rcButton.Height = 8
        End If

        If rcInside.Width < 8 Then
            rcInside.Width = 8
        End If

        If rcInside.Height < 8 Then
            rcInside.Height = 8
        End If

        ' Shrinking by one keeps lines drawn at X+Width and Y+Height on the last visible pixel,
        ' since DrawLines includes its end points.
        rcInside.Width -= 1
        rcInside.Height -= 1

        ' Builds the lower-half band for the gradient. For a 100x30 button, rcInside is 99x29 and
        ' Math.Round(14.5) gives 14 under banker's rounding, so the band starts at row 13;
        ' CInt(14.5) makes it 14 high.
        rcInsideTop.X += 1
        rcInsideTop.Y += (Math.Round(rcInside.Height / 2) - 1)
        rcInsideTop.Width -= 2
        rcInsideTop.Height = CInt(rcInside.Height / 2)

        'Set the colors - States

        If MyBase.Enabled = True Then
            ' The comparisons are strict, so a cursor on column 0 or row 0 counts as outside.
            If MyBase.PointToClient(Control.MousePosition).X < rcButton.Width And MyBase.PointToClient(Control.MousePosition).Y < rcButton.Height And MyBase.PointToClient(Control.MousePosition).X > rcButton.X And MyBase.PointToClient(Control.MousePosition).Y > rcButton.Y Then
                'Clicked
                If Control.MouseButtons = Windows.Forms.MouseButtons.Left Then
                    ' For the pressed look, the gradient covers almost the whole face instead of
                    ' the lower half and is at least 1 pixel high (29-8=21 in the example above).
                    blnClick = True
                    rcInsideTop.X = rcInside.X + 1
                    rcInsideTop.Y = rcInside.Y + 1
                    rcInsideTop.Width = rcInside.Width - 1
                    rcInsideTop.Height = Math.Max(1, rcInside.Height - 8)
                    tempColor = Color.FromArgb(235, 250, 255)
                    brushInsideColor = New LinearGradientBrush(rcInsideTop, tempColor, Color.FromArgb(255, 255, 255), LinearGradientMode.Vertical)
                    ' The top and bottom shades are swapped relative to normal, so the edge looks
                    ' sunken.
                    penTopColor.Color = Color.FromArgb(182 + intSoftButtonStyle, 182 + intSoftButtonStyle, 182 + intSoftButtonStyle)
                    penBottomColor.Color = Color.FromArgb(219 + intSoftButtonStyle, 219 + intSoftButtonStyle, 219 + intSoftButtonStyle)
                Else
                    'Hot
                    blnHot = True
                    ' Hot uses fixed border grays regardless of the soft setting.
                    brushInsideColor = New LinearGradientBrush(rcInsideTop, Color.FromArgb(252, 252, 252), Color.FromArgb(244, 244, 244), LinearGradientMode.Vertical)
                    penTopColor.Color = Color.FromArgb(189, 189, 189)
                    penBottomColor.Color = Color.FromArgb(162, 162, 162)
                End If
            Else
                'Normal Color
                brushInsideColor = New LinearGradientBrush(rcInsideTop, Color.FromArgb(252, 252, 252), Color.FromArgb(244, 244, 244), LinearGradientMode.Vertical)
            End If
        Else
            'Disabled
            brushInsideColor = New LinearGradientBrush(rcInsideTop, Color.FromArgb(255, 255, 255), Color.FromArgb(250, 250, 250), LinearGradientMode.Vertical)
            penTopColor.Color = Color.FromArgb(230, 230, 230)
            penBottomColor.Color = Color.FromArgb(230, 230, 230)
            brushForeColor.Color = Color.FromArgb(180, 180, 180)
            brushForeColorFocus.Color = Color.FromArgb(180, 180, 180)
        End If


        ' Clears to BackColor first, so the corners cut off by the chamfer show BackColor, then
        ' paints the white face inset by one pixel.
        e.Graphics.Clear(MyBase.BackColor)
        e.Graphics.FillRectangle(brushClearColor, rcButton.X + 1, rcButton.Y + 1, rcButton.Width - 2, rcButton.Height - 2)

        e.Graphics.FillRectangle(brushInsideColor, rcInsideTop)

        ' Shifts the text down one pixel while pressed, matching the image shift.
        intStringPos = IIf(blnClick = True, 1, 0)

        'Top Line 
        ptTopLineArray(0) = New Point(rcInside.X, rcInside.Y + rcInside.Height - 2)
        ptTopLineArray(1) = New Point(rcInside.X, rcInside.Y + 2)
        ptTopLineArray(2) = New Point(rcInside.X + 2, rcInside.Y)
        ptTopLineArray(3) = New Point(rcInside.X + rcInside.Width - 2, rcInside.Y)
        ' Runs up the left edge and across the top, cutting the top-left corner with a 2-pixel
        ' diagonal.
        e.Graphics.DrawLines(penTopColor, ptTopLineArray)

        'Bottom Line
        ptBottomLineArray(0) = New Point(rcInside.X + rcInside.Width - 1, rcInside.Y + 1)
        ' Continues from the top-right chamfer down the right edge and across the bottom to the
        ' bottom-left chamfer; the two pens meet at the corners to close the outline.
        ptBottomLineArray(1) = New Point(rcInside.X + rcInside.Width, rcInside.Y + 2)
        ptBottomLineArray(2) = New Point(rcInside.X + rcInside.Width, rcInside.Y + rcInside.Height - 2)
        ptBottomLineArray(3) = New Point(rcInside.X + rcInside.Width - 2, rcButton.Y + rcInside.Height)
        ptBottomLineArray(4) = New Point(rcInside.X + 2, rcInside.Y + rcInside.Height)
        ptBottomLineArray(5) = New Point(rcInside.X + 1, rcInside.Y + rcInside.Height - 1)
        e.Graphics.DrawLines(penBottomColor, ptBottomLineArray)

        If Me.Image IsNot Nothing Then
            'use image

            Dim intImageX As Integer = 0
            Dim intImageY As Integer = 0
            intImageX = 8 + GapImageX
            ' Centers the image vertically, and the Double result is rounded on assignment. For
            ' height 30 and a 16-pixel image, 15-8 gives 7, plus 1 when pressed.
            intImageY = Me.Size.Height / 2 - Me.Image.Size.Height / 2 + GapImageY + IIf(blnClick = True, 1, 0)

            If Me.Enabled = True Then
                ' Hot or pressed images are drawn darkened, and Using disposes the temporary
                ' bitmap after drawing.
                If blnHot = True Or blnClick = True Then
                    Using imgHard As Image = fnSetImageHard(Me.Image)
                        e.Graphics.DrawImage(imgHard, intImageX, intImageY, Me.Image.Width, Me.Image.Height)
                    End Using
                Else
                    e.Graphics.DrawImage(Me.Image, intImageX, intImageY, Me.Image.Width, Me.Image.Height)
                End If
            Else
                ' Disabled images are drawn at 30 percent alpha.
                Using imgOpacity As Image = fnSetImageOpacity(Me.Image, 0.3)
                    e.Graphics.DrawImage(imgOpacity, intImageX, intImageY, Me.Image.Width, Me.Image.Height)
                End Using
            End If

            ' Text starts 4 pixels right of the image, GapImageX is counted again here on top of
            ' intImageX, and GapX is not used. LineAlignment centers the text vertically around
            ' the half-height point.
            e.Graphics.DrawString(Me.Text, MyBase.Font, brushForeColor, intImageX + Me.Image.Size.Width + 4 + GapImageX, Math.Round(rcButton.Height / 2) + GapY + 1 + intStringPos, stringFormatLeft)

        Else
            ' Without an image, the text is centered on the middle of the button plus GapX.
            e.Graphics.DrawString(Me.Text, MyBase.Font, brushForeColor, (rcButton.Width / 2) + GapX, Math.Round(rcButton.Height / 2) + GapY + 1 + intStringPos, stringFormat)
        End If

        If MyBase.Focused = True Then
            rcFocus.X += 2
            rcFocus.Y += 2
            ' Width and height shrink by 5 so the dotted rectangle, which includes its right and
            ' bottom edges, sits 2 pixels inside every side.
            rcFocus.Width -= 5
            rcFocus.Height -= 5
            penFocusColor.DashStyle = Drawing2D.DashStyle.Dot
            e.Graphics.DrawRectangle(penFocusColor, rcFocus)
        End If

        ' Frees every GDI object created above.
        brushClearColor.Dispose()
        penTopColor.Dispose()
        brushInsideColor.Dispose()

        stringFormat.Dispose()
        brushForeColor.Dispose()
        penBottomColor.Dispose()
        penFocusColor.Dispose()
        stringFormatLeft.Dispose()
        brushForeColorFocus.Dispose()
    End Sub

    ''' <summary>
    ''' Copies the image into a new bitmap of the same size with alpha scaled by opacity; for
    ''' example, 0.3 turns alpha 255 into about 77. Exceptions are swallowed and the bitmap is still
    ''' returned. The caller owns the result and must dispose it.
    ''' </summary>
    Public Shared Function fnSetImageOpacity(ByVal img As Image, ByVal opacity As Single) As Image

        Dim bmp As New Bitmap(img.Width, img.Height)

        Try
            Dim gDraw As Graphics = Graphics.FromImage(bmp)
            Dim cmxPic As New ColorMatrix()
            ' Matrix33 multiplies the alpha channel, and the rest of the matrix stays identity, so
            ' colors are unchanged.
            cmxPic.Matrix33 = opacity
            Dim iaAttributes As New ImageAttributes()
            iaAttributes.SetColorMatrix(cmxPic, ColorMatrixFlag.Default, ColorAdjustType.Bitmap)
            gDraw.DrawImage(img, New Rectangle(0, 0, bmp.Width, bmp.Height), 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, iaAttributes)
            iaAttributes.Dispose()
            gDraw.Dispose()
        Catch ex As Exception

        End Try

        Return bmp
    End Function

    ''' <summary>
    ''' Makes the same copy as fnSetImageOpacity but scales red, green and blue to 90 percent (200
    ''' becomes 180) and leaves alpha alone. It is used for hot and pressed images, and the result
    ''' must be disposed by the caller.
    ''' </summary>
    Private Function fnSetImageHard(ByVal img As Image) As Image

        Dim bmp As New Bitmap(img.Width, img.Height)

        Try
            Dim gDraw As Graphics = Graphics.FromImage(bmp)
            Dim cmxPic As New ColorMatrix()
            cmxPic.Matrix00 = 0.9
            cmxPic.Matrix11 = 0.9
            cmxPic.Matrix22 = 0.9
            Dim iaAttributes As New ImageAttributes()
            iaAttributes.SetColorMatrix(cmxPic, ColorMatrixFlag.Default, ColorAdjustType.Bitmap)
            gDraw.DrawImage(img, New Rectangle(0, 0, bmp.Width, bmp.Height), 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, iaAttributes)
            iaAttributes.Dispose()
            gDraw.Dispose()
        Catch ex As Exception

        End Try

        Return bmp
    End Function
End Class
