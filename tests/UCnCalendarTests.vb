Namespace [date]
    Public Class UCnCalendarTests

#Region "公历日期和农历日期"
        ''' <summary>
        ''' LunarYear counts lunar years: 10 February 2024 is 正月初一 of 2024, but one day earlier is
        ''' still 十二月三十 of lunar 2023.
        ''' </summary>
        <Fact>
        Public Sub SolarInitDate_GivesLunarDate()
            Dim cal As New UCnCalendar
            cal.SolarInitDate(2024, 2, 10)
            Assert.Equal(2024, cal.LunarYear)
            Assert.Equal("正月", cal.LunarMonth)
            Assert.Equal("初一", cal.LunarDay)
            cal.SolarInitDate(2024, 2, 9)
            Assert.Equal(2023, cal.LunarYear)
            Assert.Equal("十二月", cal.LunarMonth)
            Assert.Equal("三十", cal.LunarDay)
            cal.SolarInitDate(2025, 1, 28)
            Assert.Equal(2024, cal.LunarYear)
            Assert.Equal("廿九", cal.LunarDay)
            ' In 2023 the leap month follows the second month, so it is also named 二月 and only
            ' IsLeap tells the two apart.
            cal.SolarInitDate(2023, 3, 22)
            Assert.Equal("二月", cal.LunarMonth)
            Assert.Equal("初一", cal.LunarDay)
            Assert.True(cal.IsLeap)
            cal.SolarInitDate(2023, 4, 20)
            Assert.Equal("三月", cal.LunarMonth)
            Assert.Equal("初一", cal.LunarDay)
            Assert.False(cal.IsLeap)
        End Sub

        <Fact>
        Public Sub LunarInitDate_GivesBackEverySolarInitDate()
            Dim cal As New UCnCalendar, d As Date, i As Integer
            Dim ly As Integer, lm As Integer, ld As Integer, leap As Boolean
            ' Split with no delimiter splits on spaces, and the "*" at index 0 makes Array.IndexOf
            ' return month numbers 1 to 12 directly.
            Dim months() As String = Split("* 正月 二月 三月 四月 五月 六月 七月 八月 九月 十月 十一月 十二月")
            ' days(0) stays Nothing so indices line up with day numbers; a name missing from the
            ' table would give -1.
            Dim days(30) As String
            For i = 1 To 30
                days(i) = cal.CNDayStr(i)
            Next
            ' Every day from 31 January 1900 to 31 December 2049 inclusive is converted to lunar
            ' and back.
            d = #1/31/1900#
            Do While d <= #12/31/2049#
                cal.SolarInitDate(Year(d), Month(d), Day(d))
                ly = cal.LunarYear
                lm = Array.IndexOf(months, cal.LunarMonth)
                ld = Array.IndexOf(days, cal.LunarDay)
                leap = cal.IsLeap
                ' The leap flag is passed back too, so a leap month must map to its own solar
                ' dates rather than those of the ordinary month with the same number.
                cal.LunarInitDate(ly, lm, ld, leap)
                Assert.Equal(d, New Date(cal.SolarYear, cal.SolarMonth, cal.SolarDay))
                Assert.Equal(leap, cal.IsLeap)
                d = d.AddDays(1)
            Loop
        End Sub

        ''' <summary>
        ''' 2023 has only a leap second month, so asking for a leap third month gives the ordinary
        ''' third month and clears IsLeap.
        ''' </summary>
        <Fact>
        Public Sub LunarInitDate_LeapFlagCountsOnlyForTheLeapMonth()
            Dim cal As New UCnCalendar
            cal.LunarInitDate(2023, 2, 1, True)
            Assert.True(cal.IsLeap)
            Assert.Equal(New Date(2023, 3, 22), New Date(cal.SolarYear, cal.SolarMonth, cal.SolarDay))
            cal.LunarInitDate(2023, 3, 1, True)
            Assert.False(cal.IsLeap)
            Assert.Equal(New Date(2023, 4, 20), New Date(cal.SolarYear, cal.SolarMonth, cal.SolarDay))
        End Sub
#End Region

#Region "节气"
        <Fact>
        Public Sub Holidays_NameTheDatesFestivals()
            Dim cal As New UCnCalendar
            cal.SolarInitDate(2024, 10, 1)
            Assert.Equal("国庆节", cal.SolarHoliday)
            cal.SolarInitDate(2024, 9, 17)
            Assert.Equal("中秋节", cal.LunarHoliday)
            Assert.Equal("", cal.SolarHoliday)
            cal.SolarInitDate(2024, 2, 10)
            Assert.Equal("春节", cal.LunarHoliday)
            ' 除夕 on day 30, and on day 29 of a twelfth month of 29 days, but not of one of 30.
            cal.SolarInitDate(2024, 2, 9)
            Assert.Equal("除夕", cal.LunarHoliday)
            cal.SolarInitDate(2025, 1, 28)
            Assert.Equal("除夕", cal.LunarHoliday)
            Assert.Equal("廿九", cal.LunarDay)
            Assert.Equal(28, cal.SolarDay)
            ' This is day 29 of lunar 2022's twelfth month, which runs to 30 days, so the eve
            ' falls a day later.
            cal.SolarInitDate(2023, 1, 20)
            Assert.Equal("", cal.LunarHoliday)
            Assert.Equal(2022, cal.LunarYear)
            Assert.Equal("廿九", cal.LunarDay)
            ' 12 May 2024 is the second Sunday of May; the next day returns Nothing rather than
            ' "".
            cal.SolarInitDate(2024, 5, 12)
            Assert.Equal("母亲节", cal.WeekHoliday)
            cal.SolarInitDate(2024, 5, 13)
            Assert.Null(cal.WeekHoliday)
            ' 23 November 2023 and 28 November 2024 are each the fourth Thursday of November,
            ' while 30 November 2023 is the fifth and gets Nothing.
            cal.SolarInitDate(2023, 11, 23)
            Assert.Equal("感恩节", cal.WeekHoliday)
            cal.SolarInitDate(2024, 11, 28)
            Assert.Equal("感恩节", cal.WeekHoliday)
            cal.SolarInitDate(2023, 11, 30)
            Assert.Null(cal.WeekHoliday)
        End Sub

        <Fact>
        Public Sub LunarTerm_OnlyInsideTheTable()
            Dim cal As New UCnCalendar
            cal.SolarInitDate(2024, 4, 4)
            Assert.Equal("清明", cal.LunarTerm)
            ' No term name is expected on this date, only "".
            cal.SolarInitDate(1985, 4, 5)
            Assert.Equal("", cal.LunarTerm)
        End Sub
#End Region

#Region "中文"
        <Fact>
        Public Sub WeekDay_OfASunday()
            Dim cal As New UCnCalendar
            ' 12 May 2024 is a Sunday, and SolarWeekDay numbers it 0.
            cal.SolarInitDate(2024, 5, 12)
            Assert.Equal(0, cal.SolarWeekDay)
            Assert.Equal("星期日", CStr(cal.CNWeekDayStr()))
        End Sub

        <Fact>
        Public Sub ChineseNumerals()
            Dim cal As New UCnCalendar
            ' Zeros between digits collapse to one 零 (105, 1001), trailing zeros are dropped, a
            ' leading 一 is kept before 十 (10, 100000), and a blank string gives "".
            Assert.Equal("一百零五", cal.CNNumber("105"))
            Assert.Equal("一千零一", cal.CNNumber("1001"))
            Assert.Equal("一十", cal.CNNumber("10"))
            Assert.Equal("一百", cal.CNNumber("100"))
            Assert.Equal("一千", cal.CNNumber("1000"))
            Assert.Equal("一万", cal.CNNumber("10000"))
            Assert.Equal("一十万", cal.CNNumber("100000"))
            Assert.Equal("", cal.CNNumber(" "))
            ' Days 1 to 10 take the 初 prefix and 21 to 29 take 廿, while CNYearStr reads the year
            ' digit by digit.
            Assert.Equal("初十", cal.CNDayStr(10))
            Assert.Equal("廿一", cal.CNDayStr(21))
            Assert.Equal("十一", cal.CNMonthStr(11))
            Assert.Equal("二零二四", cal.CNYearStr(2024))
        End Sub
#End Region

#Region "起始和属相"
        <Fact>
        Public Sub YearNames()
            Dim cal As New UCnCalendar
            ' Guangxu years count from 1875, so 1908 is 1908 − 1875 + 1 = 34 and anything before
            ' 1875 is 未知; the Republic counts from 1912, giving 19 for 1930.
            Assert.Equal("未知", cal.CNEra(1873))
            Assert.Equal("未知", cal.CNEra(1874))
            Assert.Equal("清朝光绪元年", cal.CNEra(1875))
            Assert.Equal("清朝光绪三十四年", cal.CNEra(1908))
            Assert.Equal("清朝宣统二年", cal.CNEra(1910))
            Assert.Equal("中华民国一十九年", cal.CNEra(1930))
            ' 1949 and 2000 have fixed texts, and other later years count anniversaries from 1949,
            ' so 2024 gives 75.
            Assert.Equal("中华人民共和国成立了", cal.CNEra(1949))
            Assert.Equal("千禧年", cal.CNEra(2000))
            Assert.Equal("中华人民共和国成立七十五周年", cal.CNEra(2024))
            ' 2024 falls on 甲辰 in the sixty-year cycle, the dragon year.
            Assert.Equal("甲辰", cal.LunarGanZhi(2024))
            Assert.Equal("龙", cal.YearAttribute(2024))
        End Sub

        <Fact>
        Public Sub IsToday_OnlyForToday()
            Dim cal As New UCnCalendar
            ' Only the year differs in the second call, so a changed year alone is enough to fail.
            Assert.True(cal.IsToday(Year(Today), Month(Today), Day(Today)))
            Assert.False(cal.IsToday(Year(Today) - 1, Month(Today), Day(Today)))
        End Sub
#End Region

#Region "星座"
        <Fact>
        Public Sub Constellation_OfMonthAndDay()
            Dim cal As New UCnCalendar
            ' 29 February is accepted, 25 December and 1 January share a sign across the year end,
            ' and 30 February throws.
            Assert.Equal("双鱼", cal.Constellation(2, 29))
            Assert.Equal("摩蝎", cal.Constellation(12, 25))
            Assert.Equal("摩蝎", cal.Constellation(1, 1))
            Assert.ThrowsAny(Of Exception)(Function() cal.Constellation(2, 30))
        End Sub
#End Region
    End Class
End Namespace
