' Shows one calendar-day item as an image and a name label docked to the top of its parent, and
' raises evItemDoubleClick with the item's ItemDiv and ItemIdx values. The second constructor
' stores its values in fields, and Load applies them; SetItemName fits the name to the label and
' runs again whenever the label is resized. The image list, tooltip and context menu are set from
' outside through the fn properties.
Option Explicit On
Imports System.ComponentModel

<DefaultEvent("evItemDoubleClick")>
Partial Public Class PriviNixCalendarDayItem

    Private strItemDiv As String = ""
    Private intItemIdx As Integer = 0
    Private intItemImage As Integer = 0
    Private strItemName As String = ""
    Private clrItemColor As System.Drawing.Color = Drawing.Color.Black

    Event evItemDoubleClick(sender As Object, ItemDiv As String, ItemIdx As Integer)

    Public Sub New()
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()
    End Sub

    Public Sub New(InItemDiv As String, InIdx As Integer, InItemImage As Integer, InItemName As String, InItemColor As System.Drawing.Color)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        strItemDiv = InItemDiv
        intItemIdx = InIdx
        intItemImage = InItemImage
        strItemName = InItemName
        clrItemColor = InItemColor

    End Sub

    Property fnPopMenuCellitem As System.Windows.Forms.ContextMenuStrip
        Get
            Return ContextMenuStrip
        End Get
        Set(value As System.Windows.Forms.ContextMenuStrip)
            ContextMenuStrip = value
        End Set
    End Property


    Private Sub PriviNixCalendarDayItem_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.lblItemImage.ImageIndex = intItemImage

        SetItemName()

        Me.Dock = DockStyle.Top
    End Sub

    Private Sub lblItemName_SizeChanged(sender As Object, e As EventArgs) Handles lblItemName.SizeChanged
        SetItemName()
    End Sub

    Private Sub SetItemName()
        Try
            Dim i = 0
            Dim Sublen = 0
            Dim c = ""

            ' Estimates the text width at 6 pixels per byte in the default encoding, with a
            ' margin; a 10-byte name gives (10+5)*6+5 = 95.
            i = (System.Text.Encoding.Default.GetByteCount(strItemName) + 5) * 6 + 5

            If i > lblItemName.Width Then
                ' For that 95-pixel name in an 80-pixel label, floor(80/6) - 7 = 6 bytes are kept
                ' and an ellipsis is added. The cut is made in bytes, so it can fall inside a
                ' multi-byte character; TrimEnd then removes any trailing '?' from the decoded
                ' text.
                Sublen = Math.Floor(lblItemName.Width / 6) - 7
                ' If this 2-byte minimum is larger than the name's byte count, GetString throws
                ' and the catch leaves the label's text and color unchanged.
                If Sublen < 2 Then Sublen = 2
                c = System.Text.Encoding.Default.GetString(System.Text.Encoding.Default.GetBytes(strItemName), 0, Sublen).TrimEnd("?")
                lblItemName.Text = "    " & c & "…"
            Else
                lblItemName.Text = "    " & strItemName
            End If

            lblItemName.ForeColor = clrItemColor
        Catch ex As Exception
        End Try
    End Sub

    WriteOnly Property fnSetImageList As ImageList
        Set(value As ImageList)
            lblItemImage.ImageList = value
        End Set
    End Property

    WriteOnly Property fnSetToolTip As String
        Set(value As String)
            ToolTip1.SetToolTip(lblItemName, value)
        End Set
    End Property

    Private Sub lblItemName_MouseEnter(sender As Object, e As EventArgs) Handles lblItemName.MouseEnter
        lblItemName.ForeColor = System.Drawing.Color.White
        lblItemName.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Highlight)

        Me.Parent.Focus()
    End Sub

    Private Sub lblItemName_MouseLeave(sender As Object, e As EventArgs) Handles lblItemName.MouseLeave
        lblItemName.ForeColor = clrItemColor
        lblItemName.BackColor = System.Drawing.Color.Transparent
    End Sub

    Private Sub lblItemName_DoubleClick(sender As Object, e As EventArgs) Handles lblItemName.DoubleClick
        ' Passes the ItemDiv and ItemIdx given to the constructor; an item created with New()
        ' passes the empty string and 0.
        RaiseEvent evItemDoubleClick(Me, strItemDiv, intItemIdx)
    End Sub
End Class
