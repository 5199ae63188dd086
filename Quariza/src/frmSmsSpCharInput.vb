''' <summary>
''' Lets the user build up a string of special characters by clicking them. On load, fnInitSpChar
''' creates one clickable label per character inside Panel1, lays them out in a grid, and wires each
''' one to Label_Click. Label_Click appends that label's character to txtChars. btnOk sets the OK
''' dialog result, and fnGetChars returns the accumulated text.
''' </summary>
Public Class frmSmsSpCharInput

    ''' <summary>
    ''' The supplied icon is used only when it is not Nothing; otherwise the form keeps its designer
    ''' icon.
    ''' </summary>
    Public Sub New(ByVal iconProgram As Icon)

        ' Designer에서 이 호출이 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        If Not iconProgram Is Nothing Then MyBase.Icon = iconProgram
    End Sub

    Private Sub frmSmsSpCharInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '--------------------------------------------------------------------------------
        '1. 특수 문자 초기화
        fnInitSpChar()

    End Sub

    Private Sub fnInitSpChar()
        '--------------------------------------------------------------------------------
        '[1] 특수문자 지정
        Dim strSpChars() As String = {
            "★", "☆", "☎", "☏", "☜", "☞", "※", "♥", "♡", "♣", "♠", "♤", "♧", "♨", "ㆀ", "♩", _
            "♪", "♬", "■", "□", "▣", "▤", "▦", "▨", "▩", "▒", "▲", "△", "▶", "▷", "▼", "▽", _
            "◀", "◁", "◆", "◇", "◈", "●", "○", "◎", "⊙", "◐", "◑", "←", "↑", "→", "↓", "⇒", _
            "§", "Ø", "∀", "∃", "∏", "∞", "∧", "∪", "∬", "∴", "∽", "≠", "⊃", "￠", "￥"}

        Dim lbArr(strSpChars.Length) As Label

        Dim intLeft As Integer = 0
        Dim intTop As Integer = 6

        Const intWidth As Integer = 32
        Const intHeight As Integer = 24

        ' Seventeen labels per row, so the 63 characters give three full rows and a fourth row of
        ' 12.
        Dim intXCount As Integer = 17

        Dim idx As Integer = 0

        For idx = 0 To strSpChars.Length - 1

            lbArr(idx) = New Label
            With lbArr(idx)
                .Parent = Panel1
                .AutoSize = False
                .Location = New Point(intLeft, intTop)
                .Size = New Size(intWidth, intHeight)
                .Font = New Font("굴림", 10)

                .Text = strSpChars(idx)
                .TextAlign = ContentAlignment.MiddleCenter
                .Cursor = Cursors.Hand
                ' All labels share one handler, which tells them apart through sender.
                AddHandler .Click, AddressOf Label_Click
            End With
            intLeft += intWidth
            ' Wraps after every 17th label: for idx 16, (16+1) Mod 17 = 0, so label 17 starts at
            ' left 0, top 6+32 = 38. The row step uses intWidth, leaving 8 pixels between
            ' 24-pixel-high rows.
            If idx > 0 Then
                If ((idx + 1) Mod intXCount) = 0 Then
                    intTop += intWidth
                    intLeft = 0
                End If
            End If
        Next idx
    End Sub

    Private Sub Label_Click(sender As Object, e As EventArgs)
        '--------------------------------------------------------------------------------
        Dim lb As Label = CType(sender, Label)

        ' AppendText adds at the end of the text, so clicked characters accumulate in click order.
        Me.txtChars.AppendText(lb.Text)
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        '--------------------------------------------------------------------------------
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Returns the txtChars text as it stands; it is empty if nothing was added.
    ''' </summary>
    Public Function fnGetChars() As String
        '--------------------------------------------------------------------------------
        Return Me.txtChars.Text
    End Function
End Class
