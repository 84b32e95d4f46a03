Namespace [date]
    Module Program
        '按公历日期显示农历、节日、节气、纪年和星座，无参数时取今天
        Sub Main(ByVal args() As String)
            Dim cal As New UCnCalendar, d As Date, s As String
            ' With three or more arguments they are read as year, month and day, and anything
            ' fewer falls back to today; DateSerial rolls an out-of-range month or day forward, so
            ' 2024 2 30 becomes 1 March 2024.
            If args.Length >= 3 Then d = DateSerial(CInt(args(0)), CInt(args(1)), CInt(args(2))) Else d = Today
            ' Every property read below reflects the date set by this call.
            cal.SolarInitDate(Year(d), Month(d), Day(d))
            Console.WriteLine(cal.SolarYear & "年" & cal.SolarMonth & "月" & cal.SolarDay & "日 " & cal.CNWeekDayStr())
            Console.WriteLine("农历" & cal.LunarGanZhi(cal.LunarYear) & "(" & cal.YearAttribute(cal.LunarYear) & ")年 " & IIf(cal.IsLeap, "闰", "") & cal.LunarMonth & cal.LunarDay)
            ' A blank name is skipped, and so is a Nothing from WeekHoliday, because Visual Basic
            ' compares Nothing as equal to "".
            For Each s In New String() {cal.SolarHoliday, cal.LunarHoliday, cal.WeekHoliday, cal.LunarTerm}
                If s <> "" Then Console.WriteLine(s)
            Next
            Console.WriteLine(cal.CNEra(cal.SolarYear))
            Console.WriteLine(cal.Constellation(cal.SolarMonth, cal.SolarDay) & "座")
        End Sub
    End Module
End Namespace
