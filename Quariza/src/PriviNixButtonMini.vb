' Draws a small image button whose picture is chosen by an index into image lists, and raises its
' own Click event. The index is kept in Buttons and can be set through ButtonType as a plain
' number or through ButtonType2 as a ButonTypeText value; the enums only name those index values,
' and several names share one number. The setters, the Load handler and the mouse handlers all
' look that index up in one of four image lists (normal, disabled, hover, pressed), but nothing is
' drawn until Load sets FormLoadComplete. Clicks on the control and on its two inner buttons all
' go through ButtonClick, which drops them before load or while disabled.
Option Explicit On
Imports System.ComponentModel

<DefaultEvent("Click")>
Partial Public Class PriviNixButtonMini

    ''' <summary>
    ''' 클릭이벤트 - 핸들러
    ''' </summary>
    Event Click(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Values 0 to 23 are image indexes; the Load handler lowers any stored value above 23 to 23.
    ''' </summary>
    Enum ButonTypeText
        TypeSearch = 0
        TypePrev = 1
        TypeNext = 2
        TypeToday = 3
        TypeModify = 4
        TypeRemove = 5
        TypeMap = 6
        Type10Milion = 7
        Type1Milion = 8
        Type1Thousand = 9
        TypeReset = 10
        TypePhoto = 11
        TypeDiscount = 12
        TypeWeek = 13
        TypeMonth = 14
        TypeOK = 15
        TypeAdd = 16
        TypeAll = 17
        TypeOpen = 18
        TypeClose = 19
        TypeTerm = 20
        TypeTermMonth = 21
        TypeOption = 22
        TypeTermDay = 23
        ' Names the designers of the other parts write; each carries the image its button shows
        ' (the designers write ButtonType and ButtonType2 from the one Buttons field).
        None = TypeSearch
        Search = TypeSearch
        조회 = TypeSearch
        검색 = TypeSearch
        돋보기 = TypeSearch
        Zip = TypeSearch
        Check = TypeSearch
        Map = TypeMap
        ''' <summary>
        ''' The aliases below are image indexes too, so [New] shows the TypeClose picture (index 19)
        ''' and ButtonTypeBrown shows the TypeMap picture (index 6).
        ''' </summary>
        [New] = TypeClose
        ButtonTypeGreen = TypeSearch
        ButtonTypeBlue = TypeSearch
        ButtonTypeCotton = TypeRemove
        ButtonTypeBrown = TypeMap
    End Enum

    ''' <summary>
    ''' Older names of the button images, written by designers into ButtonType. Each equals the
    ''' ButonTypeText value the same designer line pair writes into ButtonType2.
    ''' </summary>
    Enum ButonType
        ''' <summary>
        ''' Each member is defined from ButonTypeText, so the two enums keep the same numbers; for
        ''' example, SendMoneyWeeks is TypeOpen, index 18. No member here has TypeTermDay's value,
        ''' 23.
        ''' </summary>
        APPEND = ButonTypeText.TypeSearch
        calPrev = ButonTypeText.TypePrev
        calNext = ButonTypeText.TypeNext
        [DATE] = ButonTypeText.TypeToday
        UPDATE = ButonTypeText.TypeModify
        SendMoneyDelete = ButonTypeText.TypeRemove
        SetAutoSizeColumn = ButonTypeText.TypeMap
        PositionX10 = ButonTypeText.Type10Milion
        PositionX100 = ButonTypeText.Type1Milion
        PositionX1000 = ButonTypeText.Type1Thousand
        SendMoneyReset = ButonTypeText.TypeReset
        SendMoneyThanks = ButonTypeText.TypePhoto
        SendMoneyDiscount = ButonTypeText.TypeDiscount
        SendWeek = ButonTypeText.TypeWeek
        SendMoneyMonth = ButonTypeText.TypeMonth
        BaseUse = ButonTypeText.TypeOK
        SendMoneyAdd = ButonTypeText.TypeAdd
        SelAll = ButonTypeText.TypeAll
        SendMoneyWeeks = ButonTypeText.TypeOpen
        CLOSE = ButonTypeText.TypeClose
        KeepSelected = ButonTypeText.TypeTerm
        SendMoneyTermMonth = ButonTypeText.TypeTermMonth
        SendMoneyOption = ButonTypeText.TypeOption
        Search = ButonTypeText.Search
        ButtonTypeGreen = ButonTypeText.ButtonTypeGreen
        ButtonTypeBlue = ButonTypeText.ButtonTypeBlue
        ButtonTypeCotton = ButonTypeText.ButtonTypeCotton
        ButtonTypeBrown = ButonTypeText.ButtonTypeBrown
    End Enum

    ''' <summary>
    ''' Picture names written into ButtonType; 개인 (a person) is the search image its pair shows.
    ''' </summary>
    Enum ButonTypeImage
        개인 = ButonTypeText.None
    End Enum

    ''' <summary>
    ''' Image index shared by every image-list lookup; it defaults to 0, the TypeSearch picture.
    ''' </summary>
    Dim Buttons As Integer = 0
    ''' <summary>
    ''' Backs ButtonEnabled; when it is False the disabled image list is used, and clicks and hover
    ''' or press images are ignored.
    ''' </summary>
    Dim SetEnabled As Boolean = True
    ''' <summary>
    ''' Set only in Load; until then the setters just store values, because SetButtonImage does
    ''' nothing.
    ''' </summary>
    Dim FormLoadComplete As Boolean = False

    ''' <summary>
    ''' 버튼종류
    ''' </summary>
    Public Property ButtonType As Integer
        Get
            Return Buttons
        End Get
        Set(ByVal value As Integer)
            ' After Load the value is drawn at once without the Load clamp, so it has to be a
            ' valid index in the image lists.
            Buttons = value
            SetButtonImage()
        End Set
    End Property

    Public Property ButtonType2 As ButonTypeText
        Get
            ' Buttons is an Integer, so a number set through ButtonType comes back as a
            ' ButonTypeText value even when no member has that number.
            Return Buttons
        End Get
        Set(ByVal value As ButonTypeText)
            Buttons = value
            SetButtonImage()
        End Set
    End Property

    ''' <summary>
    ''' 버튼사용가능여부
    ''' </summary>
    Public Property ButtonEnabled As Boolean
        Get
            Return SetEnabled
        End Get
        Set(ByVal value As Boolean)
            SetEnabled = value
            SetButtonImage()
        End Set
    End Property

    ''' <summary>
    ''' 화면Load
    ''' </summary>
    Private Sub PriviNixButtonMini_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This clamp runs once and only limits the upper end; a designer value of 30, for example,
        ' becomes 23 (TypeTermDay) before the first draw.
        If Buttons > 23 Then Buttons = 23

        FormLoadComplete = True

        ' First draw, which applies whatever the designer set before load.
        SetButtonImage()
    End Sub

    ''' <summary>
    ''' 버턴상태별 이미지셋팅 : Enable / Disable
    ''' </summary>
    Private Sub SetButtonImage()
        If FormLoadComplete = True Then
            ' Disables the control itself as well as switching to the disabled picture.
            Me.Enabled = SetEnabled

            If SetEnabled = True Then
                Me.BackgroundImage = imgButtons.Images(Buttons)
            Else
                Me.BackgroundImage = imgButtonsNo.Images(Buttons)
            End If
        End If
    End Sub


    Private Sub btnHiddenButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHiddenButton.Click
        ' All three click sources pass Me as the sender, so subscribers see this control rather
        ' than an inner button.
        ButtonClick(Me, e)
    End Sub

    Private Sub btnMiniButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click
        ButtonClick(Me, e)
    End Sub

    Private Sub btnFocus_Click(sender As Object, e As EventArgs) Handles btnFocus.Click
        ButtonClick(Me, e)
    End Sub

    ''' <summary>
    ''' 클릭이벤트
    ''' </summary>
    Private Sub ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A click before load or while disabled is dropped, and Click is not raised.
        If FormLoadComplete = False Then Exit Sub
        If SetEnabled = False Then Exit Sub

        RaiseEvent Click(sender, e)
    End Sub

    ''' <summary>
    ''' 버턴상태 : 마우스이벤트
    ''' <para>MouseEnter - MouseOver 이미지설정</para>
    ''' </summary>
    Private Sub PriviNixButtonMini_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        If FormLoadComplete = False Then Exit Sub
        If SetEnabled = False Then Exit Sub

        ' Hover image; the enabled check keeps the disabled picture in place.
        Me.BackgroundImage = imgButtonsOver.Images(Buttons)
    End Sub

    ''' <summary>
    ''' 버턴상태 : 마우스이벤트
    ''' <para>MouseLeave - 원래 이미지설정</para>
    ''' </summary>
    Private Sub PriviNixButtonMini_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        If FormLoadComplete = False Then Exit Sub
        If SetEnabled = False Then Exit Sub

        ' Restores the same normal image that SetButtonImage shows when the button is enabled.
        Me.BackgroundImage = imgButtons.Images(Buttons)
    End Sub

    ''' <summary>
    ''' 버턴상태 : 마우스이벤트
    ''' <para>MouseDown - MouseDown 이미지설정</para>
    ''' </summary>
    Private Sub PriviNixButtonMini_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        If FormLoadComplete = False Then Exit Sub
        If SetEnabled = False Then Exit Sub

        ' Pressed image; MouseUp or MouseLeave replaces it with the normal image again.
        Me.BackgroundImage = imgButtonsClick.Images(Buttons)
    End Sub

    ''' <summary>
    ''' 버턴상태 : 마우스이벤트
    ''' <para>MouseUp - 원래 이미지설정</para>
    ''' </summary>
    Private Sub PriviNixButtonMini_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        If FormLoadComplete = False Then Exit Sub
        If SetEnabled = False Then Exit Sub

        Me.BackgroundImage = imgButtons.Images(Buttons)
    End Sub

    Private Sub btnHiddenButton_GotFocus(sender As Object, e As EventArgs) Handles btnHiddenButton.GotFocus
        ' btnFocus is shown while btnHiddenButton has focus and hidden again when focus leaves it.
        btnFocus.Visible = True
    End Sub

    Private Sub btnHiddenButton_Leave(sender As Object, e As EventArgs) Handles btnHiddenButton.Leave
        btnFocus.Visible = False
    End Sub
End Class
