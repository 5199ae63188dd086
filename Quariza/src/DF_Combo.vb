Imports System.Data.SqlClient
''' <summary>
''' Shared helpers that fill WinForms ComboBoxes with MyCode items. Items come from fixed tables
''' written in the code, from the system (colors, serial ports, printers, fonts) or from a stored
''' procedure. The class has no fields, so each method acts only on the combos and arguments passed
''' in. Most methods clear the combo, add items between BeginUpdate and EndUpdate so the list
''' repaints once, then select a default index. Rethrown exceptions carry the method name and keep
''' the original as InnerException.
''' </summary>
Public Class DF_Combo

    ''' <summary>
    ''' Fills the first-level region list. Codes 1 through 16 are the same numbers
    ''' fnSetComboAddress2Idx switches on, so the code of the item chosen here is what a caller
    ''' passes there as intAddress1Idx. With blnAllTF, the extra "전국" item with code 0 comes first.
    ''' Code 0 matches no Case in fnSetComboAddress2Idx, so at most the optional "전지역" entry appears
    ''' below it.
    ''' </summary>
    Public Shared Sub fnSetComboAddress1Idx(ByVal cboCombo As ComboBox, Optional blnAllTF As Boolean = False)
        ' The explicit Clear is followed by fnSetComboMenual with blnClearTF False, so the combo
        ' holds exactly these items either way. fnSetComboMenual then selects index 0, which is
        ' "전국" when blnAllTF is set.
        cboCombo.Items.Clear()
        If blnAllTF = True Then
            fnSetComboMenual(cboCombo, False, New MyCode("전국", 0) _
                                            , New MyCode("강원", 1) _
                                            , New MyCode("경기", 2) _
                                            , New MyCode("경남", 3) _
                                            , New MyCode("경북", 4) _
                                            , New MyCode("광주", 5) _
                                            , New MyCode("대구", 6) _
                                            , New MyCode("대전", 7) _
                                            , New MyCode("부산", 8) _
                                            , New MyCode("서울", 9) _
                                            , New MyCode("울산", 10) _
                                            , New MyCode("인천", 11) _
                                            , New MyCode("전남", 12) _
                                            , New MyCode("전북", 13) _
                                            , New MyCode("제주", 14) _
                                            , New MyCode("충남", 15) _
                                            , New MyCode("충북", 16))
        Else
            ' Without the header, index 0 is "강원" with code 1, so the default selection already
            ' names a real region.
            fnSetComboMenual(cboCombo, False, New MyCode("강원", 1) _
                                            , New MyCode("경기", 2) _
                                            , New MyCode("경남", 3) _
                                            , New MyCode("경북", 4) _
                                            , New MyCode("광주", 5) _
                                            , New MyCode("대구", 6) _
                                            , New MyCode("대전", 7) _
                                            , New MyCode("부산", 8) _
                                            , New MyCode("서울", 9) _
                                            , New MyCode("울산", 10) _
                                            , New MyCode("인천", 11) _
                                            , New MyCode("전남", 12) _
                                            , New MyCode("전북", 13) _
                                            , New MyCode("제주", 14) _
                                            , New MyCode("충남", 15) _
                                            , New MyCode("충북", 16))
        End If

    End Sub

    ''' <summary>
    ''' Fills the second-level list for one first-level code. Each Case adds that region's entries
    ''' with their own numeric codes, in the order written, not sorted by name or code. An
    ''' intAddress1Idx outside 1 to 16 matches no Case, which leaves the combo empty or holding only
    ''' "전지역". No item is selected afterwards, so SelectedIndex stays at the -1 that Clear left
    ''' until the caller sets it.
    ''' </summary>
    Public Shared Sub fnSetComboAddress2Idx(ByVal cboCombo As ComboBox, intAddress1Idx As Integer, Optional blnAllTF As Boolean = False)
        cboCombo.Items.Clear()
        If blnAllTF = True Then
            ' The "all" entry uses code 0, a number no Case below assigns to a district, so a
            ' caller can tell it apart from a real selection.
            cboCombo.Items.Add(New MyCode("전지역", 0))
        End If
        With cboCombo.Items
            ' Labels repeat across regions; "중구", for example, appears under 대구, 대전, 부산, 서울, 울산
            ' and 인천. Only the numeric code, never the label, identifies a district.
            Select Case intAddress1Idx
                Case 1 '강원
                    .Add(New MyCode("정선군", 18))
                    .Add(New MyCode("양구군", 20))
                    .Add(New MyCode("양양군", 39))
                    .Add(New MyCode("횡성군", 55))
                    .Add(New MyCode("삼척시", 57))
                    .Add(New MyCode("고성군", 73))
                    .Add(New MyCode("춘천시", 89))
                    .Add(New MyCode("강릉시", 124))
                    .Add(New MyCode("홍천군", 139))
                    .Add(New MyCode("화천군", 140))
                    .Add(New MyCode("철원군", 143))
                    .Add(New MyCode("평창군", 151))
                    .Add(New MyCode("영월군", 153))
                    .Add(New MyCode("태백시", 170))
                    .Add(New MyCode("인제군", 182))
                    .Add(New MyCode("원주시", 213))
                    .Add(New MyCode("동해시", 244))
                    .Add(New MyCode("속초시", 248))
                Case 2 '경기
                    .Add(New MyCode("고양시 덕양구", 246))
                    .Add(New MyCode("이천시", 247))
                    .Add(New MyCode("의정부시", 235))
                    .Add(New MyCode("평택시", 236))
                    .Add(New MyCode("안산시 단원구", 241))
                    .Add(New MyCode("김포시", 216))
                    .Add(New MyCode("고양시 일산동구", 219))
                    .Add(New MyCode("파주시", 222))
                    .Add(New MyCode("오산시", 232))
                    .Add(New MyCode("과천시", 212))
                    .Add(New MyCode("성남시 중원구", 199))
                    .Add(New MyCode("수원시 영통구", 201))
                    .Add(New MyCode("광주시", 183))
                    .Add(New MyCode("성남시 수정구", 194))
                    .Add(New MyCode("양평군", 168))
                    .Add(New MyCode("성남시 분당구", 169))
                    .Add(New MyCode("부천시 원미구", 165))
                    .Add(New MyCode("구리시", 177))
                    .Add(New MyCode("여주군", 154))
                    .Add(New MyCode("안산시 상록구", 156))
                    .Add(New MyCode("용인시 수지구", 158))
                    .Add(New MyCode("하남시", 147))
                    .Add(New MyCode("부천시 소사구", 137))
                    .Add(New MyCode("용인시 기흥구", 138))
                    .Add(New MyCode("남양주시", 133))
                    .Add(New MyCode("군포시", 134))
                    .Add(New MyCode("수원시 팔달구", 126))
                    .Add(New MyCode("안성시", 129))
                    .Add(New MyCode("동두천시", 117))
                    .Add(New MyCode("양주시", 120))
                    .Add(New MyCode("시흥시", 94))
                    .Add(New MyCode("부천시 오정구", 96))
                    .Add(New MyCode("의왕시", 80))
                    .Add(New MyCode("안양시 동안구", 81))
                    .Add(New MyCode("포천시", 84))
                    .Add(New MyCode("가평군", 59))
                    .Add(New MyCode("화성시", 68))
                    .Add(New MyCode("고양시 일산서구", 72))
                    .Add(New MyCode("용인시 처인구", 52))
                    .Add(New MyCode("연천군", 28))
                    .Add(New MyCode("수원시 장안구", 36))
                    .Add(New MyCode("수원시 권선구", 13))
                    .Add(New MyCode("안양시 만안구", 1))
                    .Add(New MyCode("광명시", 10))
                Case 3 '경남
                    .Add(New MyCode("함안군", 12))
                    .Add(New MyCode("통영시", 37))
                    .Add(New MyCode("창원시 마산합포구", 50))
                    .Add(New MyCode("고성군", 51))
                    .Add(New MyCode("의령군", 43))
                    .Add(New MyCode("함양군", 71))
                    .Add(New MyCode("거창군", 79))
                    .Add(New MyCode("진주시", 92))
                    .Add(New MyCode("합천군", 106))
                    .Add(New MyCode("창원시 마산회원구", 110))
                    .Add(New MyCode("창녕군", 113))
                    .Add(New MyCode("양산시", 116))
                    .Add(New MyCode("남해군", 150))
                    .Add(New MyCode("창원시 성산구", 193))
                    .Add(New MyCode("사천시", 206))
                    .Add(New MyCode("김해시", 208))
                    .Add(New MyCode("창원시 진해구", 209))
                    .Add(New MyCode("거제시", 234))
                    .Add(New MyCode("산청군", 226))
                    .Add(New MyCode("창원시 의창구", 224))
                    .Add(New MyCode("밀양시", 217))
                    .Add(New MyCode("하동군", 243))
                Case 4 '경북
                    .Add(New MyCode("안동시", 249))
                    .Add(New MyCode("경주시", 227))
                    .Add(New MyCode("구미시", 200))
                    .Add(New MyCode("김천시", 190))
                    .Add(New MyCode("포항시 남구", 180))
                    .Add(New MyCode("영덕군", 174))
                    .Add(New MyCode("고령군", 163))
                    .Add(New MyCode("칠곡군", 160))
                    .Add(New MyCode("의성군", 161))
                    .Add(New MyCode("청송군", 128))
                    .Add(New MyCode("성주군", 107))
                    .Add(New MyCode("영주시", 121))
                    .Add(New MyCode("영천시", 118))
                    .Add(New MyCode("울진군", 119))
                    .Add(New MyCode("봉화군", 103))
                    .Add(New MyCode("문경시", 105))
                    .Add(New MyCode("청도군", 88))
                    .Add(New MyCode("영양군", 86))
                    .Add(New MyCode("경산시", 64))
                    .Add(New MyCode("예천군", 67))
                    .Add(New MyCode("상주시", 61))
                    .Add(New MyCode("울릉군", 53))
                    .Add(New MyCode("군위군", 32))
                    .Add(New MyCode("포항시 북구", 15))
                Case 5 '광주
                    .Add(New MyCode("광산구", 82))
                    .Add(New MyCode("동구", 75))
                    .Add(New MyCode("북구", 93))
                    .Add(New MyCode("남구", 215))
                    .Add(New MyCode("서구", 239))
                Case 6 '대구
                    .Add(New MyCode("북구", 223))
                    .Add(New MyCode("달서구", 185))
                    .Add(New MyCode("달성군", 142))
                    .Add(New MyCode("동구", 179))
                    .Add(New MyCode("서구", 135))
                    .Add(New MyCode("수성구", 9))
                    .Add(New MyCode("남구", 14))
                    .Add(New MyCode("중구", 54))
                Case 7 '대전
                    .Add(New MyCode("유성구", 60))
                    .Add(New MyCode("중구", 111))
                    .Add(New MyCode("서구", 152))
                    .Add(New MyCode("대덕구", 159))
                    .Add(New MyCode("동구", 225))
                Case 8 '부산
                    .Add(New MyCode("영도구", 231))
                    .Add(New MyCode("남구", 237))
                    .Add(New MyCode("수영구", 238))
                    .Add(New MyCode("부산진구", 173))
                    .Add(New MyCode("동래구", 187))
                    .Add(New MyCode("서구", 211))
                    .Add(New MyCode("금정구", 204))
                    .Add(New MyCode("중구", 205))
                    .Add(New MyCode("해운대구", 122))
                    .Add(New MyCode("동구", 95))
                    .Add(New MyCode("사상구", 85))
                    .Add(New MyCode("북구", 77))
                    .Add(New MyCode("강서구", 78))
                    .Add(New MyCode("연제구", 63))
                    .Add(New MyCode("기장군", 16))
                    .Add(New MyCode("사하구", 4))
                Case 9 '서울
                    .Add(New MyCode("금천구", 5))
                    .Add(New MyCode("송파구", 6))
                    .Add(New MyCode("중구", 11))
                    .Add(New MyCode("서초구", 24))
                    .Add(New MyCode("용산구", 29))
                    .Add(New MyCode("강북구", 30))
                    .Add(New MyCode("은평구", 22))
                    .Add(New MyCode("양천구", 58))
                    .Add(New MyCode("광진구", 44))
                    .Add(New MyCode("동작구", 45))
                    .Add(New MyCode("성동구", 41))
                    .Add(New MyCode("마포구", 97))
                    .Add(New MyCode("도봉구", 91))
                    .Add(New MyCode("동대문구", 104))
                    .Add(New MyCode("강동구", 99))
                    .Add(New MyCode("강남구", 100))
                    .Add(New MyCode("서대문구", 101))
                    .Add(New MyCode("종로구", 102))
                    .Add(New MyCode("영등포구", 109))
                    .Add(New MyCode("중랑구", 115))
                    .Add(New MyCode("관악구", 130))
                    .Add(New MyCode("구로구", 189))
                    .Add(New MyCode("노원구", 178))
                    .Add(New MyCode("성북구", 162))
                    .Add(New MyCode("강서구", 251))
                Case 10 '울산
                    .Add(New MyCode("중구", 186))
                    .Add(New MyCode("남구", 141))
                    .Add(New MyCode("동구", 56))
                    .Add(New MyCode("북구", 27))
                    .Add(New MyCode("울주군", 19))
                Case 11 '인천
                    .Add(New MyCode("부평구", 2))
                    .Add(New MyCode("서구", 3))
                    .Add(New MyCode("계양구", 34))
                    .Add(New MyCode("동구", 114))
                    .Add(New MyCode("강화군", 181))
                    .Add(New MyCode("남동구", 155))
                    .Add(New MyCode("옹진군", 164))
                    .Add(New MyCode("남구", 242))
                    .Add(New MyCode("연수구", 229))
                    .Add(New MyCode("중구", 230))
                Case 12 '전남
                    .Add(New MyCode("여수시", 245))
                    .Add(New MyCode("장성군", 166))
                    .Add(New MyCode("곡성군", 167))
                    .Add(New MyCode("진도군", 148))
                    .Add(New MyCode("구례군", 149))
                    .Add(New MyCode("해남군", 191))
                    .Add(New MyCode("무안군", 196))
                    .Add(New MyCode("장흥군", 198))
                    .Add(New MyCode("영광군", 210))
                    .Add(New MyCode("화순군", 108))
                    .Add(New MyCode("목포시", 123))
                    .Add(New MyCode("완도군", 127))
                    .Add(New MyCode("강진군", 98))
                    .Add(New MyCode("함평군", 87))
                    .Add(New MyCode("순천시", 76))
                    .Add(New MyCode("영암군", 38))
                    .Add(New MyCode("고흥군", 21))
                    .Add(New MyCode("신안군", 7))
                    .Add(New MyCode("보성군", 66))
                    .Add(New MyCode("담양군", 69))
                    .Add(New MyCode("광양시", 40))
                    .Add(New MyCode("나주시", 46))
                Case 13 '전북
                    .Add(New MyCode("진안군", 48))
                    .Add(New MyCode("무주군", 23))
                    .Add(New MyCode("전주시 완산구", 31))
                    .Add(New MyCode("익산시", 74))
                    .Add(New MyCode("김제시", 131))
                    .Add(New MyCode("남원시", 136))
                    .Add(New MyCode("임실군", 202))
                    .Add(New MyCode("장수군", 195))
                    .Add(New MyCode("완주군", 192))
                    .Add(New MyCode("정읍시", 184))
                    .Add(New MyCode("부안군", 188))
                    .Add(New MyCode("전주시 덕진구", 172))
                    .Add(New MyCode("고창군", 240))
                    .Add(New MyCode("순창군", 233))
                    .Add(New MyCode("군산시", 220))
                Case 14 '제주
                    .Add(New MyCode("제주시", 221))
                    .Add(New MyCode("서귀포시", 17))
                Case 15 '충남
                    .Add(New MyCode("태안군", 35))
                    .Add(New MyCode("계룡시", 25))
                    .Add(New MyCode("예산군", 26))
                    .Add(New MyCode("연기군", 33))
                    .Add(New MyCode("홍성군", 49))
                    .Add(New MyCode("부여군", 42))
                    .Add(New MyCode("공주시", 65))
                    .Add(New MyCode("서천군", 62))
                    .Add(New MyCode("천안시 서북구", 132))
                    .Add(New MyCode("보령시", 125))
                    .Add(New MyCode("천안시 동남구", 83))
                    .Add(New MyCode("당진시", 218))
                    .Add(New MyCode("논산시", 250))
                    .Add(New MyCode("서산시", 175))
                    .Add(New MyCode("아산시", 146))
                    .Add(New MyCode("금산군", 144))
                    .Add(New MyCode("청양군", 157))
                Case 16 '충북
                    .Add(New MyCode("증평군", 145))
                    .Add(New MyCode("음성군", 176))
                    .Add(New MyCode("영동군", 171))
                    .Add(New MyCode("진천군", 197))
                    .Add(New MyCode("보은군", 203))
                    .Add(New MyCode("단양군", 207))
                    .Add(New MyCode("청원군", 214))
                    .Add(New MyCode("옥천군", 228))
                    .Add(New MyCode("청주시 흥덕구", 90))
                    .Add(New MyCode("충주시", 112))
                    .Add(New MyCode("괴산군", 70))
                    .Add(New MyCode("청주시 상당구", 47))
                    .Add(New MyCode("제천시", 8))
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Lists named colors from the KnownColor enumeration. Each MyCode gets the color name, its
    ''' ARGB integer from ToArgb, and the Color itself. intSelectIndex is applied only when it falls
    ''' inside the filled list; otherwise the selection stays as Clear left it, with nothing
    ''' selected.
    ''' </summary>
    Public Shared Sub fnSetComboColor(ByVal cboCombo As ComboBox, intSelectIndex As Integer)
        Dim colorCode As MyCode
        With cboCombo.Items
            .Clear()
            For Each knowColor As KnownColor In [Enum].GetValues(GetType(KnownColor))
                Dim itemColor As Color = Color.FromKnownColor(knowColor)
                ' KnownColor also holds the Windows UI colors such as Control and WindowText,
                ' whose values follow the current system settings. IsSystemColor drops them, so
                ' only fixed named colors remain.
                If itemColor.IsSystemColor Then Continue For
                colorCode = New MyCode(itemColor.Name, itemColor.ToArgb, itemColor)
                .Add(colorCode)
            Next
        End With
        ' Both bounds are checked because SelectedIndex throws ArgumentOutOfRangeException at or
        ' past Count. A negative argument, including -1, therefore just leaves nothing selected.
        If intSelectIndex >= 0 And intSelectIndex < cboCombo.Items.Count Then
            cboCombo.SelectedIndex = intSelectIndex
        End If
    End Sub

    ''' <summary>
    ''' Copies every item of cboSourse into cboTarget and mirrors its selection. The same item
    ''' objects are added, so both combos then share one instance per entry rather than holding
    ''' copies. The target is set enabled before anything else.
    ''' </summary>
    Public Shared Sub fnSetComboCopy(ByVal cboSourse As ComboBox, ByVal cboTarget As ComboBox)
        Try
            cboTarget.Enabled = True
            cboTarget.Items.Clear()
            For Each Item In cboSourse.Items
                cboTarget.Items.Add(Item)
            Next
            ' When the source has nothing selected, its SelectedIndex is -1, which is below any
            ' Count, so the target also gets -1. Both lists now have the same count, so a real
            ' source index is in range for the target too.
            If cboTarget.Items.Count > cboSourse.SelectedIndex Then
                cboTarget.SelectedIndex = cboSourse.SelectedIndex
            Else
                cboTarget.Enabled = cboTarget.Enabled
            End If
        Catch ex As Exception
            ' This is the wrapping pattern used throughout the class. The new message starts with
            ' a name prefix, then the inner message and a line break. The original exception stays
            ' as InnerException, keeping its stack trace.
            Throw New Exception("DF:fnSetComboCopy" & ex.Message + vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Payment-method list with the single-letter string values "A", "B", "C" and "E". "C" is added
    ''' only when isBankingTF is set, so item positions shift with the flags. With AllTF True and
    ''' isBankingTF False, for example, "휴대전화" sits at index 3 instead of 4. Callers should
    ''' therefore read the item's code, not its index.
    ''' </summary>
    Public Shared Sub fnSetComboPayWay(ByVal cboCombo As ComboBox, ByVal AllTF As Boolean, isBankingTF As Boolean)
        Try
            With cboCombo
                .BeginUpdate()
                .Items.Clear()
                If AllTF = True Then
                    ' The header's value is an empty string, unlike every real method, so a caller
                    ' can detect that the header is the chosen item.
                    .Items.Add(New MyCode("결제 방법", ""))
                End If
                .Items.Add(New MyCode("신용카드", "A"))
                .Items.Add(New MyCode("실시간이체", "B"))
                If isBankingTF = True Then
                    .Items.Add(New MyCode("무통장입금", "C"))
                End If
                .Items.Add(New MyCode("휴대전화", "E"))
                .EndUpdate()
                ' Selection happens after EndUpdate. It picks the header when AllTF is set and
                ' "신용카드" otherwise.
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            Throw New Exception("DF:fnSetComboPayWay" & ex.Message + vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike most fillers here, this one does not clear the combo, so items are appended after
    ''' whatever it already holds. SelectedIndex 0 then picks the combo's first item, which may be
    ''' an older entry. Each bank's value is its own name. With blnSplitTF, a separator item with an
    ''' empty value sits between the first four banks and the rest.
    ''' </summary>
    Public Shared Sub fnSetComboBank(ByVal TargetCombo As ComboBox, ByVal AllTF As Boolean, blnSplitTF As Boolean)
        If AllTF = True Then
            TargetCombo.Items.Add(New MyCode("은행선택", ""))
        End If
        TargetCombo.Items.Add(New MyCode("국민은행", "국민은행"))
        TargetCombo.Items.Add(New MyCode("농협", "농협"))
        TargetCombo.Items.Add(New MyCode("신한은행", "신한은행"))
        TargetCombo.Items.Add(New MyCode("우리은행", "우리은행"))
        If blnSplitTF = True Then
            TargetCombo.Items.Add(New MyCode("----------", ""))
        End If
        TargetCombo.Items.Add(New MyCode("경남은행", "경남은행"))
        TargetCombo.Items.Add(New MyCode("광주은행", "광주은행"))
        TargetCombo.Items.Add(New MyCode("기업은행", "기업은행"))
        TargetCombo.Items.Add(New MyCode("대구은행", "대구은행"))
        TargetCombo.Items.Add(New MyCode("부산은행", "부산은행"))
        TargetCombo.Items.Add(New MyCode("새마을금고", "새마을금고"))
        TargetCombo.Items.Add(New MyCode("씨티은행", "씨티은행"))
        TargetCombo.Items.Add(New MyCode("외환은행", "외환은행"))
        TargetCombo.Items.Add(New MyCode("우체국", "우체국"))
        TargetCombo.Items.Add(New MyCode("전북은행", "전북은행"))
        TargetCombo.Items.Add(New MyCode("제일은행", "제일은행"))
        TargetCombo.Items.Add(New MyCode("조흥은행", "조흥은행"))
        TargetCombo.Items.Add(New MyCode("하나은행", "하나은행"))
        TargetCombo.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Flag handling matches fnSetComboBank, and this method also appends without clearing. The
    ''' values here are three-digit string codes that keep their leading zeros, such as "004".
    ''' Compare them as strings, since converting "004" to a number drops the zeros.
    ''' </summary>
    Public Shared Sub fnSetComboBankNew(ByVal TargetCombo As ComboBox, ByVal AllTF As Boolean, blnSplitTF As Boolean)
        If AllTF = True Then
            TargetCombo.Items.Add(New MyCode("은행선택", ""))
        End If
        With TargetCombo.Items
            .Add(New MyCode("한국은행", "001"))
            .Add(New MyCode("산업은행", "002"))
            .Add(New MyCode("기업은행", "003"))
            .Add(New MyCode("국민은행", "004"))
            .Add(New MyCode("외환은행", "005"))
            .Add(New MyCode("수협중앙회", "007"))
            .Add(New MyCode("수출입은행", "008"))
            .Add(New MyCode("농협중앙회", "011"))
            .Add(New MyCode("농협회원조합", "012"))
            .Add(New MyCode("우리은행", "020"))
            .Add(New MyCode("SC제일은행", "023"))
            .Add(New MyCode("한국씨티은행", "027"))
            .Add(New MyCode("대구은행", "031"))
            .Add(New MyCode("부산은행", "032"))
            .Add(New MyCode("광주은행", "034"))
            .Add(New MyCode("제주은행", "035"))
            .Add(New MyCode("전북은행", "037"))
            .Add(New MyCode("경남은행", "039"))
            .Add(New MyCode("카카오뱅크", "090"))
            .Add(New MyCode("케이뱅크", "089"))
            .Add(New MyCode("새마을금고연합회", "045"))
            .Add(New MyCode("신협중앙회", "048"))
            .Add(New MyCode("상호저축은행", "050"))
            .Add(New MyCode("모건스탠리은행", "052"))
            .Add(New MyCode("HSBC은행", "054"))
            .Add(New MyCode("도이치은행", "055"))
            .Add(New MyCode("알비에스은행", "056"))
            .Add(New MyCode("제이피모간체이스은행", "057"))
            .Add(New MyCode("미즈호코퍼레이트은행", "058"))
            .Add(New MyCode("미쓰비시도쿄UFJ은행", "059"))
            .Add(New MyCode("BOA은행", "060"))
            .Add(New MyCode("산림조합", "064"))
            .Add(New MyCode("지식경제부 우체국", "071"))
            .Add(New MyCode("신용보증기금", "076"))
            .Add(New MyCode("기술신용보증기금", "077"))
            .Add(New MyCode("하나은행", "081"))
            .Add(New MyCode("신한은행", "088"))
            .Add(New MyCode("한국정책금융공사", "092"))
            .Add(New MyCode("한국주택금융공사", "093"))
            .Add(New MyCode("서울보증보험", "094"))
            .Add(New MyCode("경찰청", "095"))
            .Add(New MyCode("한국전자금융(주)", "096"))
            .Add(New MyCode("금융결제원", "099"))
            .Add(New MyCode("동양종합금융증권", "209"))
            .Add(New MyCode("현대증권", "218"))
            .Add(New MyCode("미래에셋증권", "230"))
            .Add(New MyCode("대우증권", "238"))
            .Add(New MyCode("삼성증권", "240"))
            .Add(New MyCode("한국투자증권", "243"))
            .Add(New MyCode("우리투자증권", "247"))
            .Add(New MyCode("교보증권", "261"))
            .Add(New MyCode("하이투자증권", "262"))
            .Add(New MyCode("HMC투자증권", "263"))
            .Add(New MyCode("키움증권", "264"))
            .Add(New MyCode("이트레이드증권", "265"))
            .Add(New MyCode("SK증권", "266"))
            .Add(New MyCode("대신증권", "267"))
            .Add(New MyCode("솔로몬투자증권", "268"))
            .Add(New MyCode("한화증권", "269"))
            .Add(New MyCode("하나대투증권", "270"))
            .Add(New MyCode("신한금융투자", "278"))
            .Add(New MyCode("동부증권", "279"))
            .Add(New MyCode("유진투자증권", "280"))
            .Add(New MyCode("메리츠종합금융증권", "287"))
            .Add(New MyCode("NH투자증권", "289"))
            .Add(New MyCode("부국증권", "290"))
            .Add(New MyCode("신영증권", "291"))
            .Add(New MyCode("LIG투자증권", "292"))
        End With
        TargetCombo.SelectedIndex = 0
    End Sub


    ''' <summary>
    ''' Fills an account list with an optional header of code 0, then one fixed entry. That entry
    ''' carries code 1 and a descriptive string as its third argument.
    ''' </summary>
    Public Shared Sub fnSetComboBankNordario(ByVal cboCombo As ComboBox, ByVal AllTF As Boolean)
        Try
            With cboCombo
                .BeginUpdate()
                .Items.Clear()
                If AllTF = True Then
                    .Items.Add(New MyCode("회사계좌", 0))
                End If
                .Items.Add(New MyCode("우리은행", 1, "0000-000-000000 (주)예시회사"))
                .EndUpdate()
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboBankNordario" & ex.Message + vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Payment-state filter. The two real states use 1 and 0, and the optional header uses 2, a
    ''' value outside both, so a caller can tell the header apart from either state.
    ''' </summary>
    Public Shared Sub fnSetComboPayTF(ByVal cboCombo As ComboBox, ByVal AllTF As Boolean)
        Try
            With cboCombo
                .BeginUpdate()
                .Items.Clear()
                If AllTF = True Then
                    .Items.Add(New MyCode("납부 상태", 2))
                End If
                .Items.Add(New MyCode("납부완료", 1))
                .Items.Add(New MyCode("납부전", 0))
                .EndUpdate()
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboPayTF" & ex.Message + vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same three-value scheme as fnSetComboPayTF: header 2, then 1 for "충전완료" and 0 for
    ''' "충전전".
    ''' </summary>
    Public Shared Sub fnSetComboSmsChargeTF(ByVal cboCombo As ComboBox, ByVal AllTF As Boolean)
        Try
            With cboCombo
                .BeginUpdate()
                .Items.Clear()
                If AllTF = True Then
                    .Items.Add(New MyCode("충전 상태", 2))
                End If
                .Items.Add(New MyCode("충전완료", 1))
                .Items.Add(New MyCode("충전전", 0))
                .EndUpdate()
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboSmsChargeTF" & ex.Message + vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Purchase-state filter with the letter codes "A" through "G" in this order; the optional
    ''' header has an empty-string value. Index 0 is selected, so without AllTF the default is
    ''' "입금요망" with code "A".
    ''' </summary>
    Public Shared Sub fnSetComboBuyStatus(ByVal cboCombo As ComboBox, ByVal AllTF As Boolean)
        Try
            With cboCombo
                .BeginUpdate()
                .Items.Clear()
                If AllTF = True Then
                    .Items.Add(New MyCode("구매상태", ""))
                End If
                .Items.Add(New MyCode("입금요망", "A"))
                .Items.Add(New MyCode("입금완료", "B"))
                .Items.Add(New MyCode("배송준비중", "C"))
                .Items.Add(New MyCode("배송완료", "D"))
                .Items.Add(New MyCode("취소", "E"))
                .Items.Add(New MyCode("반송", "F"))
                .Items.Add(New MyCode("환불완료", "G"))
                .EndUpdate()
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboBuyStatus" & ex.Message + vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Header 2, "남자" 1, "여자" 0. Keep the header value outside 0 and 1 if entries are added, or it
    ''' will collide with a real choice.
    ''' </summary>
    Public Shared Sub fnSetComboManTF(ByVal cboCombo As ComboBox, ByVal AllTF As Boolean)
        Try
            With cboCombo
                .BeginUpdate()
                .Items.Clear()
                If AllTF = True Then
                    .Items.Add(New MyCode("성별선택", 2))
                End If
                .Items.Add(New MyCode("남자", 1))
                .Items.Add(New MyCode("여자", 0))
                .EndUpdate()
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboManTF" & ex.Message + vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Header 2, "양력" 1, "음력" 0, following the same scheme as the other two-state filters.
    ''' </summary>
    Public Shared Sub fnSetComboCalenderSunTF(ByVal cboCombo As ComboBox, ByVal AllTF As Boolean)
        Try
            With cboCombo
                .BeginUpdate()
                .Items.Clear()
                If AllTF = True Then
                    .Items.Add(New MyCode("음력/양력", 2))
                End If
                .Items.Add(New MyCode("양력", 1))
                .Items.Add(New MyCode("음력", 0))
                .EndUpdate()
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboCalenderSunTF" & ex.Message + vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Region list keyed by string codes with leading zeros, each entry carrying its label again as
    ''' a third argument. It has 17 entries, including "세종", and its values are strings. It is
    ''' therefore not interchangeable with fnSetComboAddress1Idx, whose 16 entries use the numbers 1
    ''' to 16. The optional "전국" header has empty strings for both values.
    ''' </summary>
    Public Shared Sub fnSetComboLocation(ByVal cboCombo As ComboBox, isAlll As Boolean)
        Try
            With cboCombo
                .BeginUpdate()
                .Items.Clear()
                If isAlll = True Then
                    .Items.Add(New MyCode("전국", "", ""))
                End If
                .Items.Add(New MyCode("서울", "02", "서울"))
                .Items.Add(New MyCode("경기", "031", "경기"))
                .Items.Add(New MyCode("인천", "032", "인천"))
                .Items.Add(New MyCode("강원", "033", "강원"))
                .Items.Add(New MyCode("충남", "041", "충남"))
                .Items.Add(New MyCode("대전", "042", "대전"))
                .Items.Add(New MyCode("충북", "043", "충북"))
                .Items.Add(New MyCode("세종", "044", "세종"))
                .Items.Add(New MyCode("부산", "051", "부산"))
                .Items.Add(New MyCode("울산", "052", "울산"))
                .Items.Add(New MyCode("대구", "053", "대구"))
                .Items.Add(New MyCode("경북", "054", "경북"))
                .Items.Add(New MyCode("경남", "055", "경남"))
                .Items.Add(New MyCode("전남", "061", "전남"))
                .Items.Add(New MyCode("광주", "062", "광주"))
                .Items.Add(New MyCode("전북", "063", "전북"))
                .Items.Add(New MyCode("제주", "064", "제주"))
                .EndUpdate()
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboLocation" & ex.Message + vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Starts the year list at 2007 and clears the combo first, going through the overloads below.
    ''' </summary>
    Public Shared Sub fnSetComboYear(ByVal cboCombo As ComboBox)
        fnSetComboYear(2007, cboCombo)
    End Sub
    Public Shared Sub fnSetComboYear(ByVal StartYear As Integer, ByVal cboCombo As ComboBox)
        fnSetComboYear(StartYear, cboCombo, True)
    End Sub

    ''' <summary>
    ''' Adds one item per year from StartYear through the year after the current one, with the year
    ''' number as both text and value. With current year Y and StartYear 2007, that is Y - 2005
    ''' items. A StartYear above Y + 1 adds nothing. With ComboClearTF False the years are appended
    ''' after existing items. The current year and 0 are then passed to DF.fnSetComboIdx.
    ''' </summary>
    Public Shared Sub fnSetComboYear(ByVal StartYear As Integer, ByVal cboCombo As ComboBox, ComboClearTF As Boolean)
        Try
            With cboCombo
                .BeginUpdate()
                If ComboClearTF = True Then
                    .Items.Clear()
                End If
                Dim intLop As Integer
                Dim intStart As Integer = StartYear
                Dim intEnd As Integer = Now.Year + 1

                For intLop = intStart To intEnd
                    .Items.Add(New MyCode(intLop, intLop))
                Next
                DF.fnSetComboIdx(cboCombo, Now.Year, 0)
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboYear" & ex.Message + vbCrLf, ex)
        Finally
            ' EndUpdate sits in Finally, pairing with the BeginUpdate at the top, so the combo
            ' resumes painting even when filling or the call above throws.
            cboCombo.EndUpdate()
        End Try
    End Sub
    ''' <summary>
    ''' This overload chain ends in the four-argument version with no header, clearing enabled and
    ''' an empty label suffix.
    ''' </summary>
    Public Shared Sub fnSetComboMonth(ByVal cboCombo As ComboBox)
        fnSetComboMonth(cboCombo, False)
    End Sub
    Public Shared Sub fnSetComboMonth(ByVal cboCombo As ComboBox, ByVal isAllTF As Boolean)
        fnSetComboMonth(cboCombo, isAllTF, True)
    End Sub
    Public Shared Sub fnSetComboMonth(ByVal cboCombo As ComboBox, ByVal isAllTF As Boolean, ComboClearTF As Boolean)
        fnSetComboMonth(cboCombo, isAllTF, ComboClearTF, "")
    End Sub
    ''' <summary>
    ''' Adds months 1 to 12, each labelled with the number followed by strMonthName, so "월" gives
    ''' "3월" while the empty default gives "3". Month items carry 0 as their third argument. The
    ''' optional "월선택" header carries 1 there, and its value 0 lies outside 1 to 12. The current
    ''' month number is then passed to DF.fnSetComboIdx.
    ''' </summary>
    Public Shared Sub fnSetComboMonth(ByVal cboCombo As ComboBox, ByVal isAllTF As Boolean, ComboClearTF As Boolean, strMonthName As String)
        Try
            With cboCombo
                .BeginUpdate()
                If ComboClearTF = True Then
                    .Items.Clear()
                End If
                If isAllTF = True Then
                    .Items.Add(New MyCode("월선택", 0, 1))
                End If
                For intLop = 1 To 12
                    .Items.Add(New MyCode(intLop & strMonthName, intLop, 0))
                Next
                DF.fnSetComboIdx(cboCombo, Now.Month, 0)
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboMonth" & ex.Message + vbCrLf, ex)
        Finally
            cboCombo.EndUpdate()
        End Try
    End Sub
    Public Shared Sub fnSetComboDay(ByVal cboCombo As ComboBox)
        fnSetComboDay(cboCombo, False)
    End Sub
    Public Shared Sub fnSetComboDay(ByVal cboCombo As ComboBox, ByVal isAllTF As Boolean)
        fnSetComboDay(cboCombo, isAllTF, True)
    End Sub
    ''' <summary>
    ''' Days 1 to 31 are always added, whatever month is chosen elsewhere. A combination such as 31
    ''' with a 30-day month is therefore possible, and whoever builds a Date from it must check it.
    ''' The header follows the month-list convention: "일선택" with value 0 and third argument 1.
    ''' </summary>
    Public Shared Sub fnSetComboDay(ByVal cboCombo As ComboBox, ByVal isAllTF As Boolean, ComboClearTF As Boolean)
        Try
            With cboCombo
                .BeginUpdate()
                If ComboClearTF = True Then
                    .Items.Clear()
                End If
                If isAllTF = True Then
                    .Items.Add(New MyCode("일선택", 0, 1))
                End If
                For intLop = 1 To 31
                    .Items.Add(New MyCode(intLop, intLop, 0))
                Next
                DF.fnSetComboIdx(cboCombo, Now.Day, 0)
                ' Text is set directly to today's day number after the selection step, independent
                ' of what DF.fnSetComboIdx chose.
                .Text = Now.Day
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboDay" & ex.Message + vbCrLf, ex)
        Finally
            cboCombo.EndUpdate()
        End Try
    End Sub
    ''' <summary>
    ''' Hours 00 to 23 become two-character strings used as both text and value: Strings.Right("00"
    ''' &amp; 7, 2) gives "07", and Strings.Right("00" &amp; 15, 2) gives "15". The current hour is
    ''' formatted the same way with "HH" before it is passed on.
    ''' </summary>
    Public Shared Sub fnSetComboHour(ByVal cboCombo As ComboBox)
        Try
            With cboCombo
                .BeginUpdate()
                .Items.Clear()
                For intLop = 0 To 23
                    .Items.Add(New MyCode(Strings.Right("00" & intLop, 2), Strings.Right("00" & intLop, 2)))
                Next
                .EndUpdate()
                DF.fnSetComboIdx(cboCombo, Now.ToString("HH"), 0)
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboHour" & ex.Message + vbCrLf, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Minutes in five-minute steps: 0, 5, … 55 gives 12 items, "00" through "55", padded like the
    ''' hours. The first item, "00", is selected; the current minute is not used, as it would match
    ''' an item only when it is a multiple of five.
    ''' </summary>
    Public Shared Sub fnSetComboMinute(ByVal cboCombo As ComboBox)
        Try
            With cboCombo
                .BeginUpdate()
                .Items.Clear()
                For intLop = 0 To 55 Step 5
                    .Items.Add(New MyCode(Strings.Right("00" & intLop, 2), Strings.Right("00" & intLop, 2)))
                Next
                .EndUpdate()
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboMinute" & ex.Message + vbCrLf, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Turns a year combo and a month combo into a date range returned as a MyCode. The first and
    ''' second arguments are both the start date and the third is the end date, all as short date
    ''' strings in the current culture. The end is the first day after the range. Month 5 of year Y
    ''' gives 1 May Y and 1 June Y; "모든월" gives 1 January Y and 1 January Y + 1.
    ''' </summary>
    Public Shared Function fnComboDate(ByVal cboComboYear As ComboBox, cboComboMonth As ComboBox) As MyCode
        fnComboDate = New MyCode(Now.ToShortDateString, Now.ToShortDateString, Now.ToShortDateString)
        Dim dtStart As Date, dtEnd As Date
        Try
            If cboComboMonth.Text = "모든월" Then
                dtStart = New Date(cboComboYear.Text, 1, 1)
                dtEnd = New Date(cboComboYear.Text, 1, 1).AddYears(1)
            Else
                ' The combo Text values are converted implicitly to integers, so both must read as
                ' plain numbers. Text such as "3월", from a month list filled with a suffix, or an
                ' empty year fails the conversion and is rethrown below with this method's name.
                dtStart = New Date(cboComboYear.Text, cboComboMonth.Text, 1)
                dtEnd = New Date(cboComboYear.Text, cboComboMonth.Text, 1).AddMonths(1)
            End If
            fnComboDate = New MyCode(dtStart.ToShortDateString, dtStart.ToShortDateString, dtEnd.ToShortDateString)
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnComboDate" & ex.Message + vbCrLf, ex)
        End Try
    End Function
    ''' <summary>
    ''' Offers four fixed period choices, each carrying two numbers after its label. This method
    ''' only stores the numbers; it does not interpret them. Index 2, "한달", is the default.
    ''' </summary>
    Public Shared Sub fnSetComboDateTerm(ByVal cboCombo As ComboBox)
        Try
            With cboCombo
                .BeginUpdate()
                .Items.Clear()
                With cboCombo.Items
                    .Add(New MyCode("하루", 0, 0))
                    .Add(New MyCode("일주", 0, 6))
                    .Add(New MyCode("한달", 1, -1))
                    .Add(New MyCode("3개월", 3, -1))
                End With
                .EndUpdate()
                .SelectedIndex = 2
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboDateTerm" & ex.Message + vbCrLf, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Loads e-mail domains through the stored procedure "SP_Program_EmailDomain_SELECT" with no
    ''' parameters, using column 0 of each row as both text and value. The list opens with "선택"
    ''' (empty value, third argument 0) and ends with "직접입력" (third argument 1). That 1 is what sets
    ''' the last entry apart from the domains. An empty strConnection returns at once and leaves the
    ''' combo untouched.
    ''' </summary>
    Public Shared Sub fnSetComboEmailDomain(ByVal cboCombo As ComboBox, strConnection As String, strProgramName As String)
        If strConnection.Length = 0 Then Exit Sub
        Dim dtTable As New DataTable
        Dim paraFind As SqlParameter() = {}
        ' The query runs before the Try, so an exception from it propagates as is, without this
        ' method's name prepended.
        dtTable = DF.fnGetExecProcSELECT(DF_VAR.VAR_IS_DEBUG, strConnection, "", "SP_Program_EmailDomain_SELECT", paraFind)
        Try
            With cboCombo
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(New MyCode("선택", "", 0))
                If dtTable.Rows.Count > 0 Then
                    For Each Row As DataRow In dtTable.Rows
                        cboCombo.Items.Add(New MyCode(Row(0), Row(0), 0))
                    Next
                End If
                cboCombo.Items.Add(New MyCode("직접입력", "", 1))
                .EndUpdate()
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboEmailDomain" & ex.Message + vbCrLf, ex)
        End Try
    End Sub
    'A~Z 
    Public Shared Sub fnSetcomboAtoZ(ByVal cboCombo As ComboBox)
        ' Adds the letters A to Z, each with a value equal to its text, and selects "A".
        cboCombo.Items.Clear()
        cboCombo.Items.Add(New MyCode("A", "A"))
        cboCombo.Items.Add(New MyCode("B", "B"))
        cboCombo.Items.Add(New MyCode("C", "C"))
        cboCombo.Items.Add(New MyCode("D", "D"))
        cboCombo.Items.Add(New MyCode("E", "E"))
        cboCombo.Items.Add(New MyCode("F", "F"))
        cboCombo.Items.Add(New MyCode("G", "G"))
        cboCombo.Items.Add(New MyCode("H", "H"))
        cboCombo.Items.Add(New MyCode("I", "I"))
        cboCombo.Items.Add(New MyCode("J", "J"))
        cboCombo.Items.Add(New MyCode("K", "K"))
        cboCombo.Items.Add(New MyCode("L", "L"))
        cboCombo.Items.Add(New MyCode("M", "M"))
        cboCombo.Items.Add(New MyCode("N", "N"))
        cboCombo.Items.Add(New MyCode("O", "O"))
        cboCombo.Items.Add(New MyCode("P", "P"))
        cboCombo.Items.Add(New MyCode("Q", "Q"))
        cboCombo.Items.Add(New MyCode("R", "R"))
        cboCombo.Items.Add(New MyCode("S", "S"))
        cboCombo.Items.Add(New MyCode("T", "T"))
        cboCombo.Items.Add(New MyCode("U", "U"))
        cboCombo.Items.Add(New MyCode("V", "V"))
        cboCombo.Items.Add(New MyCode("W", "W"))
        cboCombo.Items.Add(New MyCode("X", "X"))
        cboCombo.Items.Add(New MyCode("Y", "Y"))
        cboCombo.Items.Add(New MyCode("Z", "Z"))
        cboCombo.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Serial-port list. With blnHaveOlnyTF, entries come from the ports present on this machine,
    ''' and "COM3" gets the string value "3". Otherwise 30 fixed entries, "Com1" to "Com30", get the
    ''' integer values 1 to 30. The value type therefore differs between the two modes. The optional
    ''' "사용안함" entry has value 0.
    ''' </summary>
    Public Shared Sub fnSetComboSerialPort(ByVal cboCombo As ComboBox, Optional ByVal blnNonTF As Boolean = True, Optional ByVal blnHaveOlnyTF As Boolean = True)
        Try
            With cboCombo
                .BeginUpdate()
                .Items.Clear()
                If blnNonTF = True Then
                    .Items.Add(New MyCode("사용안함", 0, ""))
                End If

                If blnHaveOlnyTF = True Then
                    For Each sp As String In My.Computer.Ports.SerialPortNames
                        ' Replace removes "COM" only in that exact upper case; names otherwise
                        ' stay as the system reports them.
                        .Items.Add(New MyCode(sp, sp.Replace("COM", ""), sp))
                    Next
                Else
                    For intLop = 1 To 30
                        .Items.Add(New MyCode("Com" & intLop, intLop, "Com" & intLop))
                    Next
                End If

                .EndUpdate()
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboSerialPort" & ex.Message + vbCrLf, ex)
        Finally
            ' This runs after success and also while a wrapped exception is leaving the method.
            ' When no item was added, for example with no ports present and blnNonTF False, the
            ' combo is disabled instead. It is not re-enabled here when items exist.
            If cboCombo.Items.Count > 0 Then
                cboCombo.SelectedIndex = 0
            Else
                cboCombo.Enabled = False
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Baud rates from 75 to 57,600. The text uses thousands separators while the value is the
    ''' plain integer. Index 12 in Finally is "9,600" with value 9600, counting "75" as 0.
    ''' </summary>
    Public Shared Sub fnSetComboSerialPortSpeed(ByVal cboCombo As ComboBox)
        Try
            With cboCombo
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(New MyCode("75", 75))
                .Items.Add(New MyCode("110", 110))
                .Items.Add(New MyCode("134", 134))
                .Items.Add(New MyCode("150", 150))
                .Items.Add(New MyCode("300", 300))
                .Items.Add(New MyCode("600", 600))
                .Items.Add(New MyCode("1,200", 1200))
                .Items.Add(New MyCode("1,800", 1800))
                .Items.Add(New MyCode("2,400", 2400))
                .Items.Add(New MyCode("3,600", 3600))
                .Items.Add(New MyCode("4,800", 4800))
                .Items.Add(New MyCode("7,200", 7200))
                .Items.Add(New MyCode("9,600", 9600))
                .Items.Add(New MyCode("14,400", 14400))
                .Items.Add(New MyCode("19,200", 19200))
                .Items.Add(New MyCode("38,400", 38400))
                .Items.Add(New MyCode("57,600", 57600))
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboSerialPortSpeed" & ex.Message + vbCrLf, ex)
        Finally
            cboCombo.EndUpdate()
            If cboCombo.Items.Count > 0 Then
                cboCombo.SelectedIndex = 12
            Else
                cboCombo.Enabled = False
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Data bits from 8 down to 1, with the bit count as each value. Index 0, "8Bit", is the
    ''' default.
    ''' </summary>
    Public Shared Sub fnSetComboSerialPortDataBit(ByVal cboCombo As ComboBox)
        Try
            With cboCombo
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(New MyCode("8Bit", 8))
                .Items.Add(New MyCode("7Bit", 7))
                .Items.Add(New MyCode("6Bit", 6))
                .Items.Add(New MyCode("5Bit", 5))
                .Items.Add(New MyCode("4Bit", 4))
                .Items.Add(New MyCode("3Bit", 3))
                .Items.Add(New MyCode("2Bit", 2))
                .Items.Add(New MyCode("1Bit", 1))
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboSerialPortDataBit" & ex.Message + vbCrLf, ex)
        Finally
            cboCombo.EndUpdate()
            If cboCombo.Items.Count > 0 Then
                cboCombo.SelectedIndex = 0
            Else
                cboCombo.Enabled = False
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Values are System.IO.Ports.Handshake members, so a caller can convert the selected value
    ''' straight back to that enum for a SerialPort. "None" is the default.
    ''' </summary>
    Public Shared Sub fnSetComboSerialPortHandshake(ByVal cboCombo As ComboBox)
        Try
            With cboCombo
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(New MyCode("None", IO.Ports.Handshake.None))
                .Items.Add(New MyCode("RequestToSend", IO.Ports.Handshake.RequestToSend))
                .Items.Add(New MyCode("RequestToSendXOnXOff", IO.Ports.Handshake.RequestToSendXOnXOff))
                .Items.Add(New MyCode("XOnXOff", IO.Ports.Handshake.XOnXOff))
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboSerialPortHandshake" & ex.Message + vbCrLf, ex)
        Finally
            cboCombo.EndUpdate()
            If cboCombo.Items.Count > 0 Then
                cboCombo.SelectedIndex = 0
            Else
                cboCombo.Enabled = False
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Values are Parity members, and each label pairs a Korean word with the enum name. "없음(None)"
    ''' is the default.
    ''' </summary>
    Public Shared Sub fnSetComboSerialPortParity(ByVal cboCombo As ComboBox)
        Try
            With cboCombo
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(New MyCode("없음(None)", IO.Ports.Parity.None))
                .Items.Add(New MyCode("홀수(Odd)", IO.Ports.Parity.Odd))
                .Items.Add(New MyCode("짝수(Even)", IO.Ports.Parity.Even))
                .Items.Add(New MyCode("공백(Space)", IO.Ports.Parity.Space))
                .Items.Add(New MyCode("마크(Mark)", IO.Ports.Parity.Mark))
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboSerialPortParity" & ex.Message + vbCrLf, ex)
        Finally
            cboCombo.EndUpdate()
            If cboCombo.Items.Count > 0 Then
                cboCombo.SelectedIndex = 0
            Else
                cboCombo.Enabled = False
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Values are StopBits members. Index 1 selects "1" (StopBits.One), not the "없음(None)" entry at
    ''' index 0.
    ''' </summary>
    Public Shared Sub fnSetComboSerialStopBits(ByVal cboCombo As ComboBox)
        Try
            With cboCombo
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(New MyCode("없음(None)", IO.Ports.StopBits.None))
                .Items.Add(New MyCode("1", IO.Ports.StopBits.One))
                .Items.Add(New MyCode("1.5", IO.Ports.StopBits.OnePointFive))
                .Items.Add(New MyCode("2", IO.Ports.StopBits.Two))
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboSerialStopBits" & ex.Message + vbCrLf, ex)
        Finally
            cboCombo.EndUpdate()
            If cboCombo.Items.Count > 0 Then
                cboCombo.SelectedIndex = 1
            Else
                cboCombo.Enabled = False
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Lists installed printers, each with the printer name as its value, plus an optional "사용안함"
    ''' entry with an empty value. A new PrintDocument starts with the system default printer in its
    ''' PrinterSettings, which is how the loop finds the default. DropDownWidth is fixed at 300
    ''' pixels.
    ''' </summary>
    Public Shared Sub fnSetComboPrinter(ByVal cboCombo As ComboBox, Optional ByVal blnNonTF As Boolean = True)
        Dim objPrint As New System.Drawing.Printing.PrintDocument()
        Dim intDefaultPosition As Integer = 0
        Try
            With cboCombo
                .BeginUpdate()
                .Items.Clear()
                .DropDownWidth = 300
                If blnNonTF = True Then
                    .Items.Add(New MyCode("사용안함", ""))
                End If
                For Each strPrntr As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    .Items.Add(New MyCode(strPrntr, strPrntr))
                    ' The match is exact string equality on the printer name, so a name differing
                    ' only in case is not taken as the default.
                    If objPrint.PrinterSettings.PrinterName = strPrntr Then
                        intDefaultPosition = .Items.Count
                    End If
                Next

                .EndUpdate()
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboPrinter" & ex.Message + vbCrLf, ex)
        Finally
            If cboCombo.Items.Count > 0 Then
                ' intDefaultPosition holds the 1-based position of the default printer, counted after any
                ' "사용안함" entry, so subtracting 1 gives its index. When no installed printer
                ' matches the default name, intDefaultPosition stays 0 and the selection becomes -1 (nothing
                ' selected), even if "사용안함" is present.
                cboCombo.SelectedIndex = intDefaultPosition - 1
            Else
                cboCombo.Enabled = False
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Fixed message-type list: a header with an empty value, then "S", "L" and "M". Unlike most
    ''' lists here, the header is always added.
    ''' </summary>
    Public Shared Sub fnSetComboSmsMsgDiv(ByVal cboCombo As ComboBox)
        cboCombo.Items.Clear()
        cboCombo.Items.Add(New MyCode("SMS구분", ""))
        cboCombo.Items.Add(New MyCode("SMS", "S"))
        cboCombo.Items.Add(New MyCode("LMS", "L"))
        cboCombo.Items.Add(New MyCode("MMS", "M"))
        cboCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Always includes the header with value 2, then 1 for "성공" and 0 for "실패", the same
    ''' three-value scheme as the other state filters.
    ''' </summary>
    Public Shared Sub fnSetComboSmsResult(ByVal cboCombo As ComboBox)
        cboCombo.Items.Clear()
        cboCombo.Items.Add(New MyCode("전송 결과", 2))
        cboCombo.Items.Add(New MyCode("성공", 1))
        cboCombo.Items.Add(New MyCode("실패", 0))
        cboCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Use/non-use filter with an optional header of 2, then 1 and 0. It clears and adds without
    ''' BeginUpdate.
    ''' </summary>
    Public Shared Sub fnSetComboUseTF(ByVal cboCombo As ComboBox, ByVal isAllTF As Boolean)
        cboCombo.Items.Clear()
        If isAllTF = True Then
            cboCombo.Items.Add(New MyCode("모든사용", 2))
        End If
        cboCombo.Items.Add(New MyCode("사용", 1))
        cboCombo.Items.Add(New MyCode("미사용", 0))
        cboCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Adds installed font families, keeping only those that support the regular style. A family
    ''' offering only, say, bold or italic is skipped, because creating a regular Font from it
    ''' throws. Text and value are both the family name, in the order FontFamily.Families returns
    ''' them.
    ''' </summary>
    Public Shared Sub fnSetComboFont(ByVal cboCombo As ComboBox)
        Try
            With cboCombo
                .BeginUpdate()
                .Items.Clear()
                For Each fontItem As FontFamily In FontFamily.Families
                    If fontItem.IsStyleAvailable(FontStyle.Regular) = True Then
                        .Items.Add(New MyCode(fontItem.Name, fontItem.Name))
                    End If
                Next
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboFont" & ex.Message + vbCrLf, ex)
        Finally
            cboCombo.EndUpdate()
            If cboCombo.Items.Count > 0 Then
                cboCombo.SelectedIndex = 0
            Else
                cboCombo.Enabled = False
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Priority list with the string codes "3", "2" and "1" in that order, so the first real item,
    ''' "보통", has code "3". Any exception from filling is caught and discarded, leaving the combo in
    ''' whatever state it reached.
    ''' </summary>
    Public Shared Sub fnSetComboJobRequestLevel(ByVal cboCombo As ComboBox, isAll As Boolean)
        Try
            If isAll = True Then
                fnSetComboMenual(cboCombo, New MyCode("우선순위", ""), New MyCode("보통", "3"), New MyCode("우선", "2"), New MyCode("긴급", "1"))
            Else
                fnSetComboMenual(cboCombo, New MyCode("보통", "3"), New MyCode("우선", "2"), New MyCode("긴급", "1"))
            End If
        Catch ex As Exception
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Status letters "A" through "E"; the optional header has an empty value. Exceptions are
    ''' discarded here as well.
    ''' </summary>
    Public Shared Sub fnSetComboJobRequestStatus(ByVal cboCombo As ComboBox, isAll As Boolean)
        Try
            If isAll = True Then
                fnSetComboMenual(cboCombo, New MyCode("상태", ""), New MyCode("접수", "A"), New MyCode("검토", "B"), New MyCode("개발", "C"), New MyCode("완료", "D"), New MyCode("보류", "E"))
            Else
                fnSetComboMenual(cboCombo, New MyCode("접수", "A"), New MyCode("검토", "B"), New MyCode("개발", "C"), New MyCode("완료", "D"), New MyCode("보류", "E"))

            End If
        Catch ex As Exception
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Request-type letters "A" to "C", with the same empty-valued header and the same empty Catch.
    ''' </summary>
    Public Shared Sub fnSetComboJobRequestDiv(ByVal cboCombo As ComboBox, isAll As Boolean)
        Try
            If isAll = True Then
                fnSetComboMenual(cboCombo, New MyCode("요청구분", ""), New MyCode("오류", "A"), New MyCode("문의", "B"), New MyCode("기능개선", "C"))
            Else
                fnSetComboMenual(cboCombo, New MyCode("오류", "A"), New MyCode("문의", "B"), New MyCode("기능개선", "C"))

            End If
        Catch ex As Exception
        Finally
        End Try
    End Sub


    ''' <summary>
    ''' Codes "A", "N" and "E". Unlike the three methods above there is no Try, so a failure inside
    ''' fnSetComboMenual reaches the caller as that method's wrapped exception.
    ''' </summary>
    Public Shared Sub fnSetComboCompanyStatus(ByVal TargetCombo As ComboBox, ByVal AllTF As Boolean)
        If AllTF = True Then

            fnSetComboMenual(TargetCombo, New MyCode("사용상태", ""), New MyCode("정상", "A"), New MyCode("신규", "N"), New MyCode("종료", "E"))
        Else
            fnSetComboMenual(TargetCombo, New MyCode("정상", "A"), New MyCode("신규", "N"), New MyCode("종료", "E"))
        End If
    End Sub
    ''' <summary>
    ''' Business-type codes "A", "B" and "C", with an optional header whose value is empty.
    ''' </summary>
    Public Shared Sub fnSetComboCompanyDIv(ByVal TargetCombo As ComboBox, ByVal AllTF As Boolean)
        If AllTF = True Then
            fnSetComboMenual(TargetCombo, New MyCode("사업자구분", ""), New MyCode("개인사업자", "A"), New MyCode("법인사업자", "B"), New MyCode("개인사용자", "C"))
        Else
            fnSetComboMenual(TargetCombo, New MyCode("개인사업자", "A"), New MyCode("법인사업자", "B"), New MyCode("개인사용자", "C"))
        End If
    End Sub


    ''' <summary>
    ''' Job types numbered 1 to 7, with a header of 0 when AllTF is set. The codes here are
    ''' integers, unlike the letter-coded lists above.
    ''' </summary>
    Public Shared Sub fnSetComboJobDiv(ByVal TargetCombo As ComboBox, ByVal AllTF As Boolean)
        If AllTF = True Then
            fnSetComboMenual(TargetCombo, New MyCode("모든작업", 0), New MyCode("조회", 1), New MyCode("실행", 2), New MyCode("입력", 3), New MyCode("수정", 4), New MyCode("삭제", 5), New MyCode("출력", 6), New MyCode("창", 7))
        Else
            fnSetComboMenual(TargetCombo, New MyCode("조회", 1), New MyCode("실행", 2), New MyCode("입력", 3), New MyCode("수정", 4), New MyCode("삭제", 5), New MyCode("출력", 6), New MyCode("창", 7))
        End If
    End Sub

    ''' <summary>
    ''' Fills a combo from any stored procedure and returns the DataTable it read, so the caller can
    ''' use the rows as well. Each item shows column 1 of a row as its text and holds the whole
    ''' DataRow as its value, so every column stays reachable from the selected item. A non-empty
    ''' strAllText adds a header first, with AllTextValue as both its second and third argument.
    ''' </summary>
    Public Shared Function fnSetComboAuto(blnDedugTF As Boolean, blnAdminTF As Boolean, strProgram As String, strVersion As String, ConnectionString As String, TargetCombo As ComboBox, strAllText As String, AllTextValue As Object, Proc As String, ParamArray params() As SqlParameter) As DataTable
        Dim dtData As New DataTable
        Try
            dtData = DF.fnGetExecProcSELECT(blnDedugTF, ConnectionString, "fnSetAutoCombo", Proc, params)
            With TargetCombo
                .BeginUpdate()
                .Items.Clear()
                ' strAllText must not be Nothing, since its Length is read directly. An empty
                ' string means no header.
                If strAllText.Length > 0 Then .Items.Add(New MyCode(strAllText, AllTextValue, AllTextValue))
                If dtData.Rows.Count > 0 Then
                    For Each Row As DataRow In dtData.Rows
                        .Items.Add(New MyCode(Row.Item(1).ToString, Row))
                        ' The dropdown is widened to 13 pixels per character of the longest label,
                        ' so a 20-character label asks for 260. In this loop the width only grows
                        ' from the combo's current DropDownWidth; it never shrinks.
                        If .DropDownWidth < (Row.Item(1).ToString.Length * 13) Then
                            .DropDownWidth = (Row.Item(1).ToString.Length * 13)
                        End If
                    Next
                    ' The width is then clamped: never narrower than the combo itself and, once
                    ' wider, capped at 400. A 150-pixel combo whose longest label has 40
                    ' characters wants 520 and gets 400, and a loop result of 104 becomes 150.
                    ' This runs only when rows came back, so a header-only combo keeps its old
                    ' DropDownWidth.
                    If .DropDownWidth < .Width Then
                        .DropDownWidth = .Width
                    ElseIf .DropDownWidth > .Width And .DropDownWidth > 400 Then
                        .DropDownWidth = 400
                    End If
                End If

            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboAuto" & ex.Message + vbCrLf, ex)
        Finally
            ' EndUpdate sits in Finally so painting resumes even when the query or the fill
            ' throws.
            TargetCombo.EndUpdate()
        End Try
        ' Reached only on success. The first item is selected, and the combo is enabled exactly
        ' when it has items. An empty result with no header therefore leaves it disabled until a
        ' later call fills it.
        If TargetCombo.Items.Count > 0 Then TargetCombo.SelectedIndex = 0
        If TargetCombo.Items.Count = 0 Then
            TargetCombo.Enabled = False
        Else
            TargetCombo.Enabled = True
        End If
        Return dtData
    End Function


    ''' <summary>
    ''' This overload always clears, so the given items replace the combo's contents.
    ''' </summary>
    Public Shared Sub fnSetComboMenual(ByVal cboCombo As ComboBox, ByVal ParamArray codeItem() As MyCode)
        fnSetComboMenual(cboCombo, True, codeItem)
    End Sub
    ''' <summary>
    ''' Adds the items in the order given in one AddRange call, then selects index 0. With
    ''' blnClearTF False the new items follow the existing ones, yet index 0 still selects the
    ''' combo's first, older item. If the combo ends up empty, for example when no items are passed
    ''' after a clear, setting index 0 throws ArgumentOutOfRangeException, which is rethrown
    ''' wrapped.
    ''' </summary>
    Public Shared Sub fnSetComboMenual(ByVal cboCombo As ComboBox, ByVal blnClearTF As Boolean, ByVal ParamArray codeItem() As MyCode)
        Try
            With cboCombo
                .BeginUpdate()
                If blnClearTF Then .Items.Clear()
                .Items.AddRange(codeItem)
                .EndUpdate()
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboMenual" & ex.Message + vbCrLf, ex)
        End Try
    End Sub

End Class
