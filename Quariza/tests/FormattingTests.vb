Imports Xunit

''' <summary>
''' DF's formatting of business numbers and allergen codes, as the order and label screens show them.
''' </summary>
Public Class FormattingTests

    <Fact>
    Public Sub BusinessNumberAndAllergenCodesAreFormatted()
        ' A business number is grouped 3-2-5 whatever it is typed with; a 13-digit number 6-7.
        Assert.Equal("123-45-67890", DF.fnFormatCompanyNO("123 45 67890"))
        Assert.Equal("123-45", DF.fnFormatCompanyNO("12345"))
        Assert.Equal("123456-1234567", DF.fnFormatCompanyNO("1234561234567"))
        Assert.Equal("", DF.fnFormatCompanyNO("없음"))

        ' Allergen codes come out once each, in table order, and code 1 is not read inside 10.
        Assert.Equal("1.난류,10.돼지고기", DF.fnFormatAlg("10, 1,1"))
        Assert.Equal("5.대두,6.밀", DF.fnFormatAlg(".6.5."))
        Assert.Equal("", DF.fnFormatAlg("99"))
    End Sub

    <Fact>
    Public Sub PhoneNumberWrittenWithDotsIsGroupedLikeOneWithHyphens()
        ' The statements print the stored site and member phone numbers through this.
        Assert.Equal("02-1234-5678", DF.fnFormatPhoneNumber("02.1234.5678"))
        Assert.Equal("010-1234-5678", DF.fnFormatPhoneNumber("010.1234.5678"))
    End Sub

    <Fact>
    Public Sub AmountInKoreanWordsNamesNoUnitForAnEmptyGroup()
        ' The obtain print's total line writes the amount in words through this.
        Assert.Equal("일억오천", DF.fnFormatNumtoKor(100005000))
        Assert.Equal("일억이천삼백사십오만육천칠백팔십구", DF.fnFormatNumtoKor(123456789))
    End Sub

    <Fact>
    Public Sub NumericKeyPicksTheComboItemWithTheSameNumber()
        ' A code read back as a number ("2") finds the item stored as "02".
        Dim cbo As New ComboBox
        cbo.Items.AddRange({New MyCode("전체", "00"), New MyCode("1반", "01"), New MyCode("2반", "02")})
        MyCode.fnSetComboValue(cbo, "2")
        Assert.Equal(2, cbo.SelectedIndex)
        ' A code past Integer's range (a business number) is compared as a number too.
        cbo.Items.Add(New MyCode("본사", "3123456789"))
        MyCode.fnSetComboValue(cbo, "3123456789")
        Assert.Equal(3, cbo.SelectedIndex)
    End Sub

    <Fact>
    Public Sub CodeAddedToAnItemOfAQueryRowIsRefusedWithZero()
        ' List tags made from a query row (the SMS recipients) keep their codes in the row.
        Dim dt As New DataTable
        dt.Columns.Add("Mobile")
        Assert.Equal(0, New MyCode("김영희", dt.Rows.Add("01012345679")).fnCodeAdd("x"))
    End Sub

End Class
