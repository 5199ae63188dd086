''' <summary>
''' Panel that paints its own flat background: a fill, a vertical gradient band near the top, an
''' optional 24-pixel title strip with shadowed text, and a two-tone border. fnColorType picks one
''' of four colour sets, which sbSetColorType copies into BackColor and colTable. OnPaintBackground
''' builds its brushes and pens only from colTable. While the title is on, each paint sets a
''' 24-pixel top Padding so child controls sit below the strip, and turning the title off clears
''' that padding. The SearchLeftBox type skips all of this and paints plain white with a single
''' right-hand line.
''' </summary>
<Drawing.ToolboxBitmap(GetType(Windows.Forms.Panel))> _
Public Class VistaFlatPanel

    Inherits Windows.Forms.Panel

    ''' <summary>
    ''' Picks the colour set and, for SearchLeftBox, the whole paint path. Change it through
    ''' fnColorType so colTable is refreshed with it.
    ''' </summary>
    Private intColorType As ColorType = ColorType.Blue
    ''' <summary>
    ''' Six colours read by OnPaintBackground: 0 is the inner light line, 1 the outer border, 2 the
    ''' fill and gradient end, 3 the gradient start, 4 the title gradient start and 5 the title
    ''' text. They stay white until sbSetColorType runs.
    ''' </summary>
    Private colTable() As Color = {Color.White, Color.White, Color.White, Color.White, Color.White, Color.White}
    Private blnTitleVisibleTF As Boolean = False
    Private strTitleText As String = ""

    ''' <summary>
    ''' ResizeRedraw repaints the whole panel on resize, because the gradient band and border depend
    ''' on its size. EnableNotifyMessage is needed for OnNotifyMessage to be called. The Blue set is
    ''' applied here, since the field initialisers alone leave colTable all white.
    ''' </summary>
    Sub New()
        Me.ResizeRedraw = True
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.EnableNotifyMessage, True)
        sbSetColorType()
    End Sub

    ''' <summary>
    ''' Aliases share the four base values, so Select Case matches them by value; for example
    ''' Mustard (2) paints exactly like Yellow.
    ''' </summary>
    Enum ColorType As Integer
        Blue = 1
        Yellow = 2
        SearchPanel = 3
        SearchLeftBox = 4
        ' Names the other parts' designers use, each on the nearest of the four colour sets.
        [Default] = Blue
        표준 = Blue
        AnyColor = Blue
        JellyBeans = Blue
        标车13 = Blue
        ETCCLR1 = Blue
        Green = Blue
        GreenColor = Blue
        LightGreenColor = Blue
        LightBlue = Blue
        SkyBlue = Blue
        Ctype02 = Yellow
        Mustard = Yellow
        Orange = Yellow
        LightMode = SearchPanel
        Light = SearchPanel
        LightBackColor = SearchPanel
        Background = SearchPanel
        Text = SearchPanel
        Line = SearchPanel
        Command = SearchPanel
        VistaBootstrapLavender = SearchPanel
    End Enum
    Public Property fnColorType() As ColorType
        Get
            Return intColorType
        End Get
        Set(ByVal value As ColorType)
            intColorType = value
            sbSetColorType()
        End Set
    End Property
    ''' <summary>
    ''' A value outside 1 to 4 can only come from casting an integer. It matches no case and keeps
    ''' the previous colours.
    ''' </summary>
    Private Sub sbSetColorType()
        Select Case intColorType
            Case ColorType.Blue
                Me.BackColor = Color.FromArgb(227, 243, 242)
                colTable(0) = Color.FromArgb(255, 255, 255)
                colTable(1) = Color.FromArgb(187, 208, 207)
                colTable(2) = Color.FromArgb(227, 243, 242)
                colTable(3) = Color.FromArgb(255, 255, 255)
                colTable(4) = Color.FromArgb(178, 231, 229)
                colTable(5) = Color.FromArgb(78, 131, 129)
            Case ColorType.Yellow
                Me.BackColor = Color.FromArgb(252, 251, 239)
                colTable(0) = Color.FromArgb(255, 255, 255)
                colTable(1) = Color.FromArgb(167, 167, 147)
                colTable(2) = Color.FromArgb(252, 251, 239)
                colTable(3) = Color.FromArgb(255, 255, 255)
                colTable(4) = Color.FromArgb(239, 237, 216)
                colTable(5) = Color.FromArgb(139, 137, 116)
            ' Both types share one colour set; only OnPaintBackground treats them differently.
            Case ColorType.SearchLeftBox, ColorType.SearchPanel
                Me.BackColor = Color.FromArgb(246, 247, 249)
                colTable(0) = Color.FromArgb(255, 255, 255)
                colTable(1) = Color.FromArgb(130, 135, 144)
                colTable(2) = Color.FromArgb(246, 247, 249)
                colTable(3) = Color.FromArgb(255, 255, 255)
                colTable(4) = Color.FromArgb(246, 247, 249)
                colTable(5) = Color.FromArgb(146, 147, 149)
        End Select
    End Sub

    Public Property fnTitleVisibleTF() As Boolean
        Get
            Return blnTitleVisibleTF
        End Get
        Set(ByVal value As Boolean)
            ' Only an exact (0,24,0,0) padding is cleared, so any other padding stays when the
            ' title is hidden.
            If Not value AndAlso Me.Padding = New Padding(0, 24, 0, 0) Then
                Me.Padding = New Padding(0)
            End If
            blnTitleVisibleTF = value
        End Set
    End Property
    ''' <summary>
    ''' The setter only stores the text and does not invalidate, so new text shows at the next
    ''' paint.
    ''' </summary>
    Public Property fnSetText() As String
        Get
            Return strTitleText
        End Get
        Set(ByVal value As String)
            strTitleText = value
        End Set
    End Property

    ''' <summary>
    ''' Only message &amp;H14 is passed to the base handler; every other notify message stops here.
    ''' </summary>
    Protected Overrides Sub OnNotifyMessage(ByVal m As System.Windows.Forms.Message)
        If m.Msg = &H14 Then
            MyBase.OnNotifyMessage(m)
        End If

    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaintBackground(e)

        Dim rect, rectBorder As Rectangle
        Dim rectTop As RectangleF
        Dim b As New SolidBrush(colTable(2))
        Dim b2 As New Drawing2D.LinearGradientBrush( _
            New PointF(0, 0), New PointF(10, 10), colTable(3), colTable(2))
        Dim b3 As New SolidBrush(colTable(4))
        Dim b4 As New SolidBrush(colTable(5))
        Dim penBorder As New Pen(colTable(1))
        Dim penLight As New Pen(colTable(0))

        Dim sf2 As New StringFormat()
        sf2.Alignment = StringAlignment.Near
        sf2.LineAlignment = StringAlignment.Center

        rect.X = Me.ClientRectangle.X
        rect.Y = Me.ClientRectangle.Y
        ' Using one pixel less than the client lets the border's right and bottom edges fall
        ' inside the panel; for example, a 100x50 client gives 99x49. The floor of 3 keeps
        ' rectBorder's width and height (minus 2) positive.
        rect.Width = Math.Max(Me.ClientRectangle.Width - 1, 3)
        rect.Height = Math.Max(Me.ClientRectangle.Height - 1, 3)

        If intColorType = ColorType.SearchLeftBox Then

            e.Graphics.FillRectangle( _
                Brushes.White, rect)

            e.Graphics.DrawLine( _
                penBorder, rect.X + rect.Width, rect.Y, _
                rect.X + rect.Width, rect.Y + rect.Height)

        Else

            e.Graphics.FillRectangle(b, rect)

            ' Tall panels get a fixed 32-pixel band, moved down 24 pixels under the title strip.
            ' Shorter panels get half the client height, at least 2; a height of 20 gives a
            ' 10-pixel band.
            If rect.Size.Height > 32 Then
                If blnTitleVisibleTF Then
                   rectTop = New Rectangle(rect.Location.X, rect.Location.Y + 24, rect.Size.Width - 1, 32)
                Else
                   rectTop = New Rectangle(rect.Location.X, rect.Location.Y, rect.Size.Width - 1, 32)
                End If



                ' Each new brush replaces the one made above. The old brush is disposed first so
                ' no GDI+ brush is left undisposed.
                b2.Dispose()
                b2 = New Drawing2D.LinearGradientBrush(rectTop, colTable(3), colTable(2), Drawing2D.LinearGradientMode.Vertical)
            Else
                rectTop = New Rectangle(rect.Location.X, rect.Location.Y, rect.Size.Width - 1, CInt(Math.Max(Math.Floor(ClientRectangle.Height / 2), 2)))
                b2.Dispose()
                b2 = New Drawing2D.LinearGradientBrush(rectTop, colTable(3), colTable(2), Drawing2D.LinearGradientMode.Vertical)
            End If

            e.Graphics.FillRectangle(b2, rectTop)

            'パネル内にタイトルを表示する

            If blnTitleVisibleTF Then
                If rect.Size.Height > 24 Then
                    ' Padding is set during paint so docked children start below the strip; the
                    ' fnTitleVisibleTF setter clears it.
                    Me.Padding = New Padding(0, 24, 0, 0)
                    rectTop = New Rectangle(rect.Location.X, rect.Location.Y, rect.Size.Width - 1, 24)
                    b2.Dispose()
                    b2 = New Drawing2D.LinearGradientBrush(rectTop, colTable(4), colTable(2), Drawing2D.LinearGradientMode.Vertical)

                    e.Graphics.FillRectangle(b2, rectTop)
                    e.Graphics.DrawLine(penBorder, rect.Location.X, rect.Location.Y + 24, rect.Size.Width - 1, rect.Location.Y + 24)
                    e.Graphics.DrawLine(penLight, rect.Location.X, rect.Location.Y + 25, rect.Size.Width - 1, rect.Location.Y + 25)

                    ' The title is drawn twice: first in the fill colour one pixel right and down
                    ' as a highlight, then in colTable(5). Centre line alignment centres the text
                    ' vertically around y 15 within the 24-pixel strip.
                    e.Graphics.DrawString(" " & strTitleText, _
                                  DefaultFont, b, rectTop.X + 1, rectTop.Y + 16, sf2)
                    e.Graphics.DrawString(" " & strTitleText, _
                                  DefaultFont, b4, rectTop.X, rectTop.Y + 15, sf2)
                End If
            End If

            ' A light rectangle one pixel inside, then the dark border on rect, gives the two-tone
            ' edge.
            rectBorder = New Rectangle(rect.X + 1, rect.Y + 1, rect.Width - 2, rect.Height - 2)

            e.Graphics.DrawRectangle(penLight, rectBorder)
            e.Graphics.DrawRectangle(penBorder, rect)
        End If


        b.Dispose()
        b2.Dispose()
        b3.Dispose()
        b4.Dispose()
        sf2.Dispose()
        penBorder.Dispose()
        penLight.Dispose()

    End Sub

    ''' <summary>
    ''' Update repaints any invalidated area at once when focus changes.
    ''' </summary>
    Private Sub VistaFlatPanel_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        Update()
    End Sub

    Private Sub VistaFlatPanel_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        Update()
    End Sub


    ''' <summary>
    ''' A click takes focus, which raises GotFocus above.
    ''' </summary>
    Private Sub VistaFlatPanel_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        Focus()
    End Sub
End Class
