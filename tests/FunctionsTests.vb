''' <summary>
''' Pins the shared helper routines by example: every money-rounding rule, numeric format strings,
''' amounts in Chinese capitals, date text, the XOR cipher and both sorts. Money and Format return
''' text, so each case compares an exact string, including the two decimals.
''' </summary>
Public Class FunctionsTests
    Private ReadOnly Fun As New Functions

    <Theory>
    <InlineData(Functions.MoneyDisposeEnum.格式化为财务分, "12.345", "12.35")>
    <InlineData(Functions.MoneyDisposeEnum.舍厘位, "12.349", "12.34")>
    <InlineData(Functions.MoneyDisposeEnum.进厘位, "12.341", "12.35")>
    <InlineData(Functions.MoneyDisposeEnum.舍分位, "12.39", "12.30")>
    <InlineData(Functions.MoneyDisposeEnum.进分位, "12.31", "12.40")>
    <InlineData(Functions.MoneyDisposeEnum.分位四舍五入, "12.36", "12.40")>
    <InlineData(Functions.MoneyDisposeEnum.分位进位五, "1.02", "1.05")>
    <InlineData(Functions.MoneyDisposeEnum.舍角位, "12.9", "12.00")>
    <InlineData(Functions.MoneyDisposeEnum.进角位, "12.1", "13.00")>
    <InlineData(Functions.MoneyDisposeEnum.角位四舍五入, "12.5", "13.00")>
    <InlineData(Functions.MoneyDisposeEnum.角位进位五, "2.3", "2.50")>
    Public Sub MoneyAppliesEachRoundingRule(rule As Functions.MoneyDisposeEnum, value As String, expected As String)
        Assert.Equal(expected, Fun.Money(value, rule))
    End Sub

    <Fact>
    Public Sub MoneyTreatsTextAndZeroAsZero()
        ' Non-numeric text counts as 0, and a whole number still gets two decimals.
        Assert.Equal("0.00", Fun.Money("abc"))
        Assert.Equal("120.00", Fun.Money(120))
    End Sub

    ' 小数舍入进位到整数部分：99.996 按 0.00 为 100.00（交费率）
    <Fact>
    Public Sub FormatCarriesARoundedFractionIntoTheWholeNumber()
        Assert.Equal("100.00", Fun.Format(99.996, "0.00"))
        Assert.Equal("3.14", Fun.Format(3.14159, "0.00"))
        ' 负数在符号之后补零；“#”位不补字符
        Assert.Equal("-005.00", Fun.Format(-5, "000.00"))
        Assert.Equal("5.1", Fun.Format(5.1, "###.##"))
    End Sub

    <Fact>
    Public Sub UCaseMoneyWritesChineseCapitals()
        Assert.Equal("壹佰伍拾伍元伍角", Fun.UCaseMoney("155.50"))
        Assert.Equal("壹仟零伍元", Fun.UCaseMoney("1005"))
        Assert.Equal("负肆拾肆元伍角", Fun.UCaseMoney("-44.5"))
        ' Empty input gives zero yuan.
        Assert.Equal("零元", Fun.UCaseMoney(""))
    End Sub

    <Fact>
    Public Sub DayTimeFormatsDatesAndRejectsOtherValues()
        Dim d As New Date(2026, 3, 5, 14, 7, 9)
        Assert.Equal("2026-03-05", Fun.DayTime(d))
        Assert.Equal("2026-03-05 00:00:00", Fun.DayTime(d, Functions.DayTimeEnum.Morning))
        Assert.Equal("2026-03-05 23:59:59", Fun.DayTime(d, Functions.DayTimeEnum.Night))
        Assert.Equal("2026-03-05 14:07:09", Fun.DayTime(d, Functions.DayTimeEnum.LongFormat))
        ' A value that is not a date, including Nothing, gives an empty string.
        Assert.Equal("", Fun.DayTime("no date"))
        Assert.Equal("", Fun.DayTime(Nothing))
    End Sub

    <Fact>
    Public Sub XorEncryptRoundTripsAndHidesText()
        Dim x As New Xor_Encrypt
        Dim secret As String = x.Encrypt("admin密码")
        ' Seven characters become 28, four per character, and the plain text does not appear in
        ' the result.
        Assert.Equal(4 * 7, secret.Length)
        Assert.DoesNotContain("admin", secret)
        Assert.Equal("admin密码", x.Decrypt(secret))
    End Sub

    <Fact>
    Public Sub SortOrdersArraysAndRefusesNonArrays()
        Dim s As New Sort
        Dim a() As Object = {5, 3, 9, 1, 7}
        ' The bounds 0 and 4 are inclusive indexes. A non-array argument returns False.
        Assert.True(s.QuickSort(a, 0, 4))
        Assert.Equal(New Object() {1, 3, 5, 7, 9}, a)
        Assert.False(s.QuickSort(42, 0, 4))

        Dim t(,) As Object = {{"b", 2}, {"c", 3}, {"a", 1}}
        ' Sorting rows by column 1, descending, puts the row keyed 3 first and the row keyed 1
        ' last.
        Assert.True(s.Sort_TwoDimensional(t, 1, Sort.SortDimension.Row, SortOrder.Descending))
        Assert.Equal("c", t(0, 0))
        Assert.Equal("a", t(2, 0))
    End Sub
End Class
