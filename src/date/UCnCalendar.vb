' Holds one calendar date in both Gregorian and Chinese lunar form and derives Chinese names,
' holidays, solar terms, era text and zodiac data from it. The constructor loads lookup tables:
' lunar data for 1900–2049, solar-term dates for 1990–2030, and three holiday lists. SolarInitDate
' or LunarInitDate must be called before the date properties are read, because every property
' reads the shared mvar fields those two methods fill in. LunarHoliday calls SolarInitDate on the
' following day to detect lunar New Year's Eve, then restores the original date. The numeral, era
' and constellation helpers work on their arguments alone, apart from CNWeekDayStr, which reads
' mvarDate.
Option Explicit On 
Imports Microsoft.VisualBasic
Namespace [date]
    Partial Public Class UCnCalendar
        ''' <summary>
        ''' One fixed Gregorian holiday, matched by SolarHoliday on month and day. Recess is loaded
        ''' from the table but no property shown here reads it.
        ''' </summary>
        Private Structure SolarHolidayStruct
            Dim Month As Integer
            Dim Day As Integer
            Dim Recess As Integer
            Dim HolidayName As String
        End Structure
        ''' <summary>
        ''' One fixed lunar holiday, matched by LunarHoliday on lunar month and day, and only
        ''' outside a leap month.
        ''' </summary>
        Private Structure LunarHolidayStruct
            Dim Month As Integer
            Dim Day As Integer
            Dim Recess As Integer
            Dim HolidayName As String
        End Structure
        ''' <summary>
        ''' One floating holiday, defined as the WeekAtMonth-th occurrence of WeekDay in Month.
        ''' WeekDay uses Weekday() numbering, so 1 is Sunday and 7 is Saturday, as WeekHoliday
        ''' compares it.
        ''' </summary>
        Private Structure WeekHolidayStruct
            Dim Month As Integer
            Dim WeekAtMonth As Integer
            Dim WeekDay As Integer
            Dim HolidayName As String
        End Structure
        ''' <summary>
        ''' The solar fields and mvarDate are always set together with the lunar fields by
        ''' SolarInitDate or LunarInitDate, so the two forms describe the same day.
        ''' </summary>
        Private mvarSolarYear As Integer
        'local variable(s) to hold property value(s)
        Private mvarSolarMonth As Integer 'local copy
        Private mvarSolarDay As Integer 'local copy
        'local variable(s) to hold property value(s)
        Private mvarLunarYear As Integer 'local copy
        ''' <summary>
        ''' Lunar month is 1–12 whether or not the day is in a leap month. mvarIsLeap tells the two
        ''' apart.
        ''' </summary>
        Private mvarLunarMonth As Integer 'local copy
        Private mvarLunarDay As Integer 'local copy
        'local variable(s) to hold property value(s)
        Private mvarIsLeap As Boolean 'local copy
        'local variable(s) to hold property value(s)
        Private mvarDate As Date 'local copy
        '表3-1 1900年起农历信息
        Dim LunarInfo(150) As Integer
        '1900年起农历每年天数
        Dim LunarYearDays(150) As Integer
        '表3-4 节日表
        '公历
        Dim SolarHolidayInfo() As SolarHolidayStruct
        '农历
        Dim LunarHolidayInfo() As LunarHolidayStruct
        '月季节日
        Dim WeekHolidayInfo() As WeekHolidayStruct
        ''' <summary>
        ''' Declared with no type, so this and the fields below are Object, and indexing them, as in
        ''' SolarMonthObject(m - 1), is resolved at run time through late binding.
        ''' </summary>
        Dim SolarMonthObject
        Dim mvarLunarGan 'As Object '农历甲子年-天干
        Dim mvarLunarZhi 'As Object '农历甲子年-地支
        Dim mvarLunarAnimals 'As Object '生肖
        Dim mvarLunarTerm 'As Object '节气
        Dim mvarLunarTermInfo 'As Object
        Dim nnxs 'As Object
        Dim MonthName 'As Object
        '各个节气的时间
        Dim LunarTerminfo() As Date
        ''' <summary>
        ''' Index 0 holds "*", so names line up with day numbers 1–30 and month numbers 1–12 without
        ''' an offset.
        ''' </summary>
        Dim LunarDayNames() As String
        Dim LunarMonthNames() As String
        ''' <summary>
        ''' nStr1 holds the units digit for CNDayStr and uses 日 in place of zero. nStr2 holds the
        ''' tens prefix chosen by d \ 10.
        ''' </summary>
        Dim nStr1, nStr2
        '----------------------------------------------------------------------------
        Public Sub New()
            '表3-1 1900年起农历信息
            Dim b() = {1067992, 1067744, 1090928, 1070293, 1102432, 1104208, 1140052, 1070752, 1088208, 1070546, 1067744, 1090998, 1090768, 1102416, 1167957, 1094976, 1103520, 1093026, 1086896, 1132919, 1067376, 1090736, 1094837, 1075792, 1076544, 1157972, 1059680, 1086832, 1069810, 1067376, 1074534, 1103008, 1108560, 1076885, 1071824, 1059680, 1148643, 1086176, 1165527, 1100112, 1103008, 1169574, 1094992, 1070752, 1156532, 1058256, 1086160, 1102514, 1091920, 1094999, 1076384, 1094992, 1135445, 1068448, 1091024, 1131891, 1069776, 1092008, 1108304, 1075872, 1093286, 1092432, 1067872, 1092324, 1090928, 1069664, 1110627, 1104208, 1071959, 1070752, 1087184, 1068501, 1067728, 1090768, 1103060, 1102416, 1103192, 1094976, 1095072, 1152422, 1086896, 1067440, 1091956, 1090736, 1094266, 1075792, 1076544, 1093446, 1092448, 1086832, 1067765, 1067376, 1074352, 1078435, 1108560, 1076056, 1070528, 1092448, 1087189, 1086176, 1100128, 1104212, 1103008, 1104464, 1078610, 1070752, 1092535, 1058256, 1086160, 1100469, 1091920, 1094816, 1096356, 1092944, 1070553, 1067936, 1090992, 1134966, 1069744, 1091888, 1079636, 1075872, 1092944, 1071954, 1067872, 1091302, 1090784, 1102432, 1108581, 1103152, 1071776, 1078947, 1087184, 1067991, 1067728, 1090768, 1167542, 1102416, 1103136, 1105221, 1095072, 1070800, 1070514, 1067440, 1090935, 1090736, 1092176, 1159765, 1076512, 1093024}
            ' Indexes 0–149 cover lunar years 1900–2049. The last slot of the 151-element field is
            ' never filled and stays 0.
            For i As Integer = 0 To 149
                LunarInfo(i) = b(i)
            Next
            ' Total days per lunar year, leap month included, indexed by year minus 1900.
            ' lYearDays and LunarInitDate read years from this table instead of summing months
            ' from LunarInfo.
            Dim c() = {384, 354, 355, 383, 354, 355, 384, 354, 355, 384, 354, 384, 354, 354, 384, 354, 355, 384, 355, 384, 354, 354, 384, 354, 354, 385, 354, 355, 384, 354, 383, 354, 355, 384, 355, 354, 384, 354, 384, 354, 354, 384, 355, 354, 385, 354, 354, 384, 354, 384, 354, 355, 384, 354, 355, 384, 354, 383, 355, 354, 384, 355, 354, 384, 355, 353, 384, 355, 384, 354, 355, 384, 354, 354, 384, 354, 384, 354, 355, 384, 355, 354, 384, 354, 384, 354, 354, 384, 355, 355, 384, 354, 354, 383, 355, 384, 354, 355, 384, 354, 354, 384, 354, 355, 384, 354, 385, 354, 354, 384, 354, 354, 384, 355, 384, 354, 355, 384, 354, 354, 384, 354, 355, 384, 354, 384, 354, 354, 384, 355, 354, 384, 355, 384, 354, 354, 384, 354, 354, 384, 355, 355, 384, 354, 384, 354, 354, 384, 354, 355}
            For i As Integer = 0 To 149
                LunarYearDays(i) = c(i)
            Next
            ' Days per Gregorian month, January first. February's 28 is overridden in SolarDays
            ' for leap years.
            SolarMonthObject = {31, 28, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}
            mvarLunarGan = {"甲", "乙", "丙", "丁", "戊", "己", "庚", "辛", "壬", "癸"}
            mvarLunarZhi = {"子", "丑", "寅", "卯", "辰", "巳", "午", "未", "申", "酉", "戌", "亥"}
            mvarLunarAnimals = {"鼠", "牛", "虎", "兔", "龙", "蛇", "马", "羊", "猴", "鸡", "狗", "猪"}
            ' Ordered from 小寒 in early January, matching the order of each year's 24 entries in
            ' LunarTerminfo, so an index Mod 24 picks the name.
            mvarLunarTerm = {"小寒", "大寒", "立春", "雨水", "惊蛰", "春分", "清明", "谷雨", "立夏", "小满", "芒种", "夏至", "小暑", "大暑", "立秋", "处暑", "白露", "秋分", "寒露", "霜降", "立冬", "小雪", "大雪", "冬至"}
            mvarLunarTermInfo = {0, 21208, 43467, 63836, 85337, 107014, 128867, 150921, 173149, 195551, 218072, 240693, 263343, 285989, 308563, 331033, 353350, 375494, 397447, 419210, 440795, 462224, 483532, 504758}
            nStr1 = {"日", "一", "二", "三", "四", "五", "六", "七", "八", "九", "十"}
            nStr2 = {"初", "十", "廿", "卅", "　"}
            MonthName = {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"}
            ' LunarDay indexes this directly with the lunar day number.
            LunarDayNames = {"*", "初一", "初二", "初三", "初四", "初五", _
                         "初六", "初七", "初八", "初九", "初十", "十一", _
                         "十二", "十三", "十四", "十五", "十六", "十七", _
                         "十八", "十九", "二十", "廿一", "廿二", "廿三", _
                         "廿四", "廿五", "廿六", "廿七", "廿八", "廿九", _
                         "三十"}
            ' LunarMonth indexes this with the lunar month number. A leap month gets the same name
            ' as its regular month.
            LunarMonthNames = {"*", "正月", "二月", "三月", "四月", "五月", _
                         "六月", "七月", "八月", "九月", "十月", "十一月", "十二月"}
            '公历每月节日数组
            Dim st1() = {1, 1, 1, "元旦", 2, 14, 0, "情人节", 3, 8, 0, "妇女节", _
                     3, 12, 0, "植树节", 5, 1, 1, "劳动节", 5, 4, 0, "青年节", _
                     6, 1, 1, "儿童节", 7, 1, 0, "建党节", 8, 1, 0, "建军节", _
                     9, 10, 0, "教师节", 10, 1, 1, "国庆节", 10, 6, 0, "老人节", _
                     12, 24, 0, "平安夜", 12, 25, 0, "圣诞节"}
            '各节气日期（1990年至2030年，每年24个）
            ' 41 years (1990–2030) times 24 terms gives 984 entries, 0 to 983.
            LunarTerminfo = {
                #1/5/1990#, #1/20/1990#, #2/4/1990#, #2/19/1990#, #3/6/1990#, #3/21/1990#, #4/5/1990#, #4/20/1990#, #5/6/1990#, #5/21/1990#, #6/6/1990#, #6/21/1990#,
                #7/7/1990#, #7/23/1990#, #8/8/1990#, #8/23/1990#, #9/8/1990#, #9/23/1990#, #10/8/1990#, #10/24/1990#, #11/8/1990#, #11/22/1990#, #12/7/1990#, #12/22/1990#,
                #1/6/1991#, #1/20/1991#, #2/4/1991#, #2/19/1991#, #3/6/1991#, #3/21/1991#, #4/5/1991#, #4/20/1991#, #5/6/1991#, #5/21/1991#, #6/6/1991#, #6/22/1991#,
                #7/7/1991#, #7/23/1991#, #8/8/1991#, #8/23/1991#, #9/8/1991#, #9/23/1991#, #10/9/1991#, #10/24/1991#, #11/8/1991#, #11/23/1991#, #12/7/1991#, #12/22/1991#,
                #1/6/1992#, #1/21/1992#, #2/4/1992#, #2/19/1992#, #3/5/1992#, #3/20/1992#, #4/4/1992#, #4/20/1992#, #5/5/1992#, #5/21/1992#, #6/5/1992#, #6/21/1992#,
                #7/7/1992#, #7/22/1992#, #8/7/1992#, #8/23/1992#, #9/7/1992#, #9/23/1992#, #10/8/1992#, #10/23/1992#, #11/7/1992#, #11/22/1992#, #12/7/1992#, #12/21/1992#,
                #1/5/1993#, #1/20/1993#, #2/4/1993#, #2/18/1993#, #3/5/1993#, #3/20/1993#, #4/5/1993#, #4/20/1993#, #5/5/1993#, #5/21/1993#, #6/6/1993#, #6/21/1993#,
                #7/7/1993#, #7/23/1993#, #8/7/1993#, #8/23/1993#, #9/7/1993#, #9/23/1993#, #10/8/1993#, #10/23/1993#, #11/7/1993#, #11/22/1993#, #12/7/1993#, #12/22/1993#,
                #1/5/1994#, #1/20/1994#, #2/4/1994#, #2/19/1994#, #3/6/1994#, #3/21/1994#, #4/5/1994#, #4/20/1994#, #5/6/1994#, #5/21/1994#, #6/6/1994#, #6/21/1994#,
                #7/7/1994#, #7/23/1994#, #8/8/1994#, #8/23/1994#, #9/8/1994#, #9/23/1994#, #10/8/1994#, #10/23/1994#, #11/7/1994#, #11/22/1994#, #12/7/1994#, #12/22/1994#,
                #1/6/1995#, #1/20/1995#, #2/4/1995#, #2/19/1995#, #3/6/1995#, #3/21/1995#, #4/5/1995#, #4/20/1995#, #5/6/1995#, #5/21/1995#, #6/6/1995#, #6/22/1995#,
                #7/7/1995#, #7/23/1995#, #8/8/1995#, #8/23/1995#, #9/8/1995#, #9/23/1995#, #10/9/1995#, #10/24/1995#, #11/8/1995#, #11/23/1995#, #12/7/1995#, #12/22/1995#,
                #1/6/1996#, #1/21/1996#, #2/4/1996#, #2/19/1996#, #3/5/1996#, #3/20/1996#, #4/4/1996#, #4/20/1996#, #5/5/1996#, #5/21/1996#, #6/5/1996#, #6/21/1996#,
                #7/7/1996#, #7/22/1996#, #8/7/1996#, #8/23/1996#, #9/7/1996#, #9/23/1996#, #10/8/1996#, #10/23/1996#, #11/7/1996#, #11/22/1996#, #12/7/1996#, #12/21/1996#,
                #1/5/1997#, #1/20/1997#, #2/4/1997#, #2/18/1997#, #3/5/1997#, #3/20/1997#, #4/5/1997#, #4/20/1997#, #5/5/1997#, #5/21/1997#, #6/5/1997#, #6/21/1997#,
                #7/7/1997#, #7/23/1997#, #8/7/1997#, #8/23/1997#, #9/7/1997#, #9/23/1997#, #10/8/1997#, #10/23/1997#, #11/7/1997#, #11/22/1997#, #12/7/1997#, #12/22/1997#,
                #1/5/1998#, #1/20/1998#, #2/4/1998#, #2/19/1998#, #3/6/1998#, #3/21/1998#, #4/5/1998#, #4/20/1998#, #5/6/1998#, #5/21/1998#, #6/6/1998#, #6/21/1998#,
                #7/7/1998#, #7/23/1998#, #8/8/1998#, #8/23/1998#, #9/8/1998#, #9/23/1998#, #10/8/1998#, #10/23/1998#, #11/7/1998#, #11/22/1998#, #12/7/1998#, #12/22/1998#,
                #1/6/1999#, #1/20/1999#, #2/4/1999#, #2/19/1999#, #3/6/1999#, #3/21/1999#, #4/5/1999#, #4/20/1999#, #5/6/1999#, #5/21/1999#, #6/6/1999#, #6/22/1999#,
                #7/7/1999#, #7/23/1999#, #8/8/1999#, #8/23/1999#, #9/8/1999#, #9/23/1999#, #10/9/1999#, #10/24/1999#, #11/8/1999#, #11/23/1999#, #12/7/1999#, #12/22/1999#,
                #1/6/2000#, #1/21/2000#, #2/4/2000#, #2/19/2000#, #3/5/2000#, #3/20/2000#, #4/4/2000#, #4/20/2000#, #5/5/2000#, #5/21/2000#, #6/5/2000#, #6/21/2000#,
                #7/7/2000#, #7/22/2000#, #8/7/2000#, #8/23/2000#, #9/7/2000#, #9/23/2000#, #10/8/2000#, #10/23/2000#, #11/7/2000#, #11/22/2000#, #12/7/2000#, #12/21/2000#,
                #1/5/2001#, #1/20/2001#, #2/4/2001#, #2/18/2001#, #3/5/2001#, #3/20/2001#, #4/5/2001#, #4/20/2001#, #5/5/2001#, #5/21/2001#, #6/5/2001#, #6/21/2001#,
                #7/7/2001#, #7/23/2001#, #8/7/2001#, #8/23/2001#, #9/7/2001#, #9/23/2001#, #10/8/2001#, #10/23/2001#, #11/7/2001#, #11/22/2001#, #12/7/2001#, #12/22/2001#,
                #1/5/2002#, #1/20/2002#, #2/4/2002#, #2/19/2002#, #3/6/2002#, #3/21/2002#, #4/5/2002#, #4/20/2002#, #5/6/2002#, #5/21/2002#, #6/6/2002#, #6/21/2002#,
                #7/7/2002#, #7/23/2002#, #8/8/2002#, #8/23/2002#, #9/8/2002#, #9/23/2002#, #10/8/2002#, #10/23/2002#, #11/7/2002#, #11/22/2002#, #12/7/2002#, #12/22/2002#,
                #1/6/2003#, #1/20/2003#, #2/4/2003#, #2/19/2003#, #3/6/2003#, #3/21/2003#, #4/5/2003#, #4/20/2003#, #5/6/2003#, #5/21/2003#, #6/6/2003#, #6/22/2003#,
                #7/7/2003#, #7/23/2003#, #8/8/2003#, #8/23/2003#, #9/8/2003#, #9/23/2003#, #10/9/2003#, #10/24/2003#, #11/8/2003#, #11/23/2003#, #12/7/2003#, #12/22/2003#,
                #1/6/2004#, #1/21/2004#, #2/4/2004#, #2/19/2004#, #3/5/2004#, #3/20/2004#, #4/4/2004#, #4/20/2004#, #5/5/2004#, #5/21/2004#, #6/5/2004#, #6/21/2004#,
                #7/7/2004#, #7/22/2004#, #8/7/2004#, #8/23/2004#, #9/7/2004#, #9/23/2004#, #10/8/2004#, #10/23/2004#, #11/7/2004#, #11/22/2004#, #12/7/2004#, #12/21/2004#,
                #1/5/2005#, #1/20/2005#, #2/4/2005#, #2/18/2005#, #3/5/2005#, #3/20/2005#, #4/5/2005#, #4/20/2005#, #5/5/2005#, #5/21/2005#, #6/5/2005#, #6/21/2005#,
                #7/7/2005#, #7/23/2005#, #8/7/2005#, #8/23/2005#, #9/7/2005#, #9/23/2005#, #10/8/2005#, #10/23/2005#, #11/7/2005#, #11/22/2005#, #12/7/2005#, #12/22/2005#,
                #1/5/2006#, #1/20/2006#, #2/4/2006#, #2/19/2006#, #3/6/2006#, #3/21/2006#, #4/5/2006#, #4/20/2006#, #5/5/2006#, #5/21/2006#, #6/6/2006#, #6/21/2006#,
                #7/7/2006#, #7/23/2006#, #8/7/2006#, #8/23/2006#, #9/8/2006#, #9/23/2006#, #10/8/2006#, #10/23/2006#, #11/7/2006#, #11/22/2006#, #12/7/2006#, #12/22/2006#,
                #1/6/2007#, #1/20/2007#, #2/4/2007#, #2/19/2007#, #3/6/2007#, #3/21/2007#, #4/5/2007#, #4/20/2007#, #5/6/2007#, #5/21/2007#, #6/6/2007#, #6/22/2007#,
                #7/7/2007#, #7/23/2007#, #8/8/2007#, #8/23/2007#, #9/8/2007#, #9/23/2007#, #10/9/2007#, #10/24/2007#, #11/8/2007#, #11/23/2007#, #12/7/2007#, #12/22/2007#,
                #1/6/2008#, #1/21/2008#, #2/4/2008#, #2/19/2008#, #3/5/2008#, #3/20/2008#, #4/4/2008#, #4/20/2008#, #5/5/2008#, #5/21/2008#, #6/5/2008#, #6/21/2008#,
                #7/7/2008#, #7/22/2008#, #8/7/2008#, #8/23/2008#, #9/7/2008#, #9/22/2008#, #10/8/2008#, #10/23/2008#, #11/7/2008#, #11/22/2008#, #12/7/2008#, #12/21/2008#,
                #1/5/2009#, #1/20/2009#, #2/4/2009#, #2/18/2009#, #3/5/2009#, #3/20/2009#, #4/4/2009#, #4/20/2009#, #5/5/2009#, #5/21/2009#, #6/5/2009#, #6/21/2009#,
                #7/7/2009#, #7/23/2009#, #8/7/2009#, #8/23/2009#, #9/7/2009#, #9/23/2009#, #10/8/2009#, #10/23/2009#, #11/7/2009#, #11/22/2009#, #12/7/2009#, #12/22/2009#,
                #1/5/2010#, #1/20/2010#, #2/4/2010#, #2/19/2010#, #3/6/2010#, #3/21/2010#, #4/5/2010#, #4/20/2010#, #5/5/2010#, #5/21/2010#, #6/6/2010#, #6/21/2010#,
                #7/7/2010#, #7/23/2010#, #8/7/2010#, #8/23/2010#, #9/8/2010#, #9/23/2010#, #10/8/2010#, #10/23/2010#, #11/7/2010#, #11/22/2010#, #12/7/2010#, #12/22/2010#,
                #1/6/2011#, #1/20/2011#, #2/4/2011#, #2/19/2011#, #3/6/2011#, #3/21/2011#, #4/5/2011#, #4/20/2011#, #5/6/2011#, #5/21/2011#, #6/6/2011#, #6/22/2011#,
                #7/7/2011#, #7/23/2011#, #8/8/2011#, #8/23/2011#, #9/8/2011#, #9/23/2011#, #10/8/2011#, #10/24/2011#, #11/8/2011#, #11/23/2011#, #12/7/2011#, #12/22/2011#,
                #1/6/2012#, #1/21/2012#, #2/4/2012#, #2/19/2012#, #3/5/2012#, #3/20/2012#, #4/4/2012#, #4/20/2012#, #5/5/2012#, #5/20/2012#, #6/5/2012#, #6/21/2012#,
                #7/7/2012#, #7/22/2012#, #8/7/2012#, #8/23/2012#, #9/7/2012#, #9/22/2012#, #10/8/2012#, #10/23/2012#, #11/7/2012#, #11/22/2012#, #12/7/2012#, #12/21/2012#,
                #1/5/2013#, #1/20/2013#, #2/4/2013#, #2/18/2013#, #3/5/2013#, #3/20/2013#, #4/4/2013#, #4/20/2013#, #5/5/2013#, #5/21/2013#, #6/5/2013#, #6/21/2013#,
                #7/7/2013#, #7/22/2013#, #8/7/2013#, #8/23/2013#, #9/7/2013#, #9/23/2013#, #10/8/2013#, #10/23/2013#, #11/7/2013#, #11/22/2013#, #12/7/2013#, #12/22/2013#,
                #1/5/2014#, #1/20/2014#, #2/4/2014#, #2/19/2014#, #3/6/2014#, #3/21/2014#, #4/5/2014#, #4/20/2014#, #5/5/2014#, #5/21/2014#, #6/6/2014#, #6/21/2014#,
                #7/7/2014#, #7/23/2014#, #8/7/2014#, #8/23/2014#, #9/8/2014#, #9/23/2014#, #10/8/2014#, #10/23/2014#, #11/7/2014#, #11/22/2014#, #12/7/2014#, #12/22/2014#,
                #1/6/2015#, #1/20/2015#, #2/4/2015#, #2/19/2015#, #3/6/2015#, #3/21/2015#, #4/5/2015#, #4/20/2015#, #5/6/2015#, #5/21/2015#, #6/6/2015#, #6/22/2015#,
                #7/7/2015#, #7/23/2015#, #8/8/2015#, #8/23/2015#, #9/8/2015#, #9/23/2015#, #10/8/2015#, #10/24/2015#, #11/8/2015#, #11/22/2015#, #12/7/2015#, #12/22/2015#,
                #1/6/2016#, #1/20/2016#, #2/4/2016#, #2/19/2016#, #3/5/2016#, #3/20/2016#, #4/4/2016#, #4/19/2016#, #5/5/2016#, #5/20/2016#, #6/5/2016#, #6/21/2016#,
                #7/7/2016#, #7/22/2016#, #8/7/2016#, #8/23/2016#, #9/7/2016#, #9/22/2016#, #10/8/2016#, #10/23/2016#, #11/7/2016#, #11/22/2016#, #12/7/2016#, #12/21/2016#,
                #1/5/2017#, #1/20/2017#, #2/3/2017#, #2/18/2017#, #3/5/2017#, #3/20/2017#, #4/4/2017#, #4/20/2017#, #5/5/2017#, #5/21/2017#, #6/5/2017#, #6/21/2017#,
                #7/7/2017#, #7/22/2017#, #8/7/2017#, #8/23/2017#, #9/7/2017#, #9/23/2017#, #10/8/2017#, #10/23/2017#, #11/7/2017#, #11/22/2017#, #12/7/2017#, #12/22/2017#,
                #1/5/2018#, #1/20/2018#, #2/4/2018#, #2/19/2018#, #3/5/2018#, #3/21/2018#, #4/5/2018#, #4/20/2018#, #5/5/2018#, #5/21/2018#, #6/6/2018#, #6/21/2018#,
                #7/7/2018#, #7/23/2018#, #8/7/2018#, #8/23/2018#, #9/8/2018#, #9/23/2018#, #10/8/2018#, #10/23/2018#, #11/7/2018#, #11/22/2018#, #12/7/2018#, #12/22/2018#,
                #1/5/2019#, #1/20/2019#, #2/4/2019#, #2/19/2019#, #3/6/2019#, #3/21/2019#, #4/5/2019#, #4/20/2019#, #5/6/2019#, #5/21/2019#, #6/6/2019#, #6/21/2019#,
                #7/7/2019#, #7/23/2019#, #8/8/2019#, #8/23/2019#, #9/8/2019#, #9/23/2019#, #10/8/2019#, #10/24/2019#, #11/8/2019#, #11/22/2019#, #12/7/2019#, #12/22/2019#,
                #1/6/2020#, #1/20/2020#, #2/4/2020#, #2/19/2020#, #3/5/2020#, #3/20/2020#, #4/4/2020#, #4/19/2020#, #5/5/2020#, #5/20/2020#, #6/5/2020#, #6/21/2020#,
                #7/6/2020#, #7/22/2020#, #8/7/2020#, #8/22/2020#, #9/7/2020#, #9/22/2020#, #10/8/2020#, #10/23/2020#, #11/7/2020#, #11/22/2020#, #12/7/2020#, #12/21/2020#,
                #1/5/2021#, #1/20/2021#, #2/3/2021#, #2/18/2021#, #3/5/2021#, #3/20/2021#, #4/4/2021#, #4/20/2021#, #5/5/2021#, #5/21/2021#, #6/5/2021#, #6/21/2021#,
                #7/7/2021#, #7/22/2021#, #8/7/2021#, #8/23/2021#, #9/7/2021#, #9/23/2021#, #10/8/2021#, #10/23/2021#, #11/7/2021#, #11/22/2021#, #12/7/2021#, #12/21/2021#,
                #1/5/2022#, #1/20/2022#, #2/4/2022#, #2/19/2022#, #3/5/2022#, #3/20/2022#, #4/5/2022#, #4/20/2022#, #5/5/2022#, #5/21/2022#, #6/6/2022#, #6/21/2022#,
                #7/7/2022#, #7/23/2022#, #8/7/2022#, #8/23/2022#, #9/7/2022#, #9/23/2022#, #10/8/2022#, #10/23/2022#, #11/7/2022#, #11/22/2022#, #12/7/2022#, #12/22/2022#,
                #1/5/2023#, #1/20/2023#, #2/4/2023#, #2/19/2023#, #3/6/2023#, #3/21/2023#, #4/5/2023#, #4/20/2023#, #5/6/2023#, #5/21/2023#, #6/6/2023#, #6/21/2023#,
                #7/7/2023#, #7/23/2023#, #8/8/2023#, #8/23/2023#, #9/8/2023#, #9/23/2023#, #10/8/2023#, #10/24/2023#, #11/8/2023#, #11/22/2023#, #12/7/2023#, #12/22/2023#,
                #1/6/2024#, #1/20/2024#, #2/4/2024#, #2/19/2024#, #3/5/2024#, #3/20/2024#, #4/4/2024#, #4/19/2024#, #5/5/2024#, #5/20/2024#, #6/5/2024#, #6/21/2024#,
                #7/6/2024#, #7/22/2024#, #8/7/2024#, #8/22/2024#, #9/7/2024#, #9/22/2024#, #10/8/2024#, #10/23/2024#, #11/7/2024#, #11/22/2024#, #12/6/2024#, #12/21/2024#,
                #1/5/2025#, #1/20/2025#, #2/3/2025#, #2/18/2025#, #3/5/2025#, #3/20/2025#, #4/4/2025#, #4/20/2025#, #5/5/2025#, #5/21/2025#, #6/5/2025#, #6/21/2025#,
                #7/7/2025#, #7/22/2025#, #8/7/2025#, #8/23/2025#, #9/7/2025#, #9/23/2025#, #10/8/2025#, #10/23/2025#, #11/7/2025#, #11/22/2025#, #12/7/2025#, #12/21/2025#,
                #1/5/2026#, #1/20/2026#, #2/4/2026#, #2/18/2026#, #3/5/2026#, #3/20/2026#, #4/5/2026#, #4/20/2026#, #5/5/2026#, #5/21/2026#, #6/5/2026#, #6/21/2026#,
                #7/7/2026#, #7/23/2026#, #8/7/2026#, #8/23/2026#, #9/7/2026#, #9/23/2026#, #10/8/2026#, #10/23/2026#, #11/7/2026#, #11/22/2026#, #12/7/2026#, #12/22/2026#,
                #1/5/2027#, #1/20/2027#, #2/4/2027#, #2/19/2027#, #3/6/2027#, #3/21/2027#, #4/5/2027#, #4/20/2027#, #5/6/2027#, #5/21/2027#, #6/6/2027#, #6/21/2027#,
                #7/7/2027#, #7/23/2027#, #8/8/2027#, #8/23/2027#, #9/8/2027#, #9/23/2027#, #10/8/2027#, #10/23/2027#, #11/7/2027#, #11/22/2027#, #12/7/2027#, #12/22/2027#,
                #1/6/2028#, #1/20/2028#, #2/4/2028#, #2/19/2028#, #3/5/2028#, #3/20/2028#, #4/4/2028#, #4/19/2028#, #5/5/2028#, #5/20/2028#, #6/5/2028#, #6/21/2028#,
                #7/6/2028#, #7/22/2028#, #8/7/2028#, #8/22/2028#, #9/7/2028#, #9/22/2028#, #10/8/2028#, #10/23/2028#, #11/7/2028#, #11/22/2028#, #12/6/2028#, #12/21/2028#,
                #1/5/2029#, #1/20/2029#, #2/3/2029#, #2/18/2029#, #3/5/2029#, #3/20/2029#, #4/4/2029#, #4/20/2029#, #5/5/2029#, #5/21/2029#, #6/5/2029#, #6/21/2029#,
                #7/7/2029#, #7/22/2029#, #8/7/2029#, #8/23/2029#, #9/7/2029#, #9/23/2029#, #10/8/2029#, #10/23/2029#, #11/7/2029#, #11/22/2029#, #12/7/2029#, #12/21/2029#,
                #1/5/2030#, #1/20/2030#, #2/4/2030#, #2/18/2030#, #3/5/2030#, #3/20/2030#, #4/5/2030#, #4/20/2030#, #5/5/2030#, #5/21/2030#, #6/5/2030#, #6/21/2030#,
                #7/7/2030#, #7/23/2030#, #8/7/2030#, #8/23/2030#, #9/7/2030#, #9/23/2030#, #10/8/2030#, #10/23/2030#, #11/7/2030#, #11/22/2030#, #12/7/2030#, #12/22/2030#
            }
            ' The size is the number of four-field records. ReDim's argument is an upper bound, so
            ' 14 records give slots 0–14, and the last slot keeps its default Month of 0, which no
            ' real month matches.
            ReDim SolarHolidayInfo((UBound(st1) + 1) / 4)
            ' Each record takes four consecutive items: month, day, recess flag and name. Example:
            ' record 1 reads st1(4) to st1(7), which give 2, 14, 0 and 情人节.
            For i As Integer = 0 To (UBound(st1) + 1) / 4 - 1
                SolarHolidayInfo(i).Month = st1(i * 4)
                SolarHolidayInfo(i).Day = st1(i * 4 + 1)
                SolarHolidayInfo(i).Recess = st1(i * 4 + 2)
                SolarHolidayInfo(i).HolidayName = st1(i * 4 + 3)
            Next
            ' Same four-field layout as st1, but in lunar month and day. 除夕 is not listed, because
            ' its date depends on whether lunar month 12 has 29 or 30 days, and LunarHoliday finds
            ' it separately.
            Dim lt1() = {1, 1, 1, "春节", 1, 15, 1, "元宵节", 5, 5, 0, "端午节", _
                      8, 15, 0, "中秋节", 9, 9, 0, "重阳节", 12, 24, 0, "小年"}
            ReDim LunarHolidayInfo((UBound(lt1) + 1) / 4)
            For i As Integer = 0 To (UBound(lt1) + 1) / 4 - 1
                LunarHolidayInfo(i).Month = lt1(i * 4)
                LunarHolidayInfo(i).Day = lt1(i * 4 + 1)
                LunarHolidayInfo(i).Recess = lt1(i * 4 + 2)
                LunarHolidayInfo(i).HolidayName = lt1(i * 4 + 3)
            Next
            ' Fields are month, occurrence in the month, weekday (1 = Sunday) and name. For
            ' example, 11, 4, 5 means the fourth Thursday of November.
            Dim wt1() = {5, 2, 1, "母亲节", 6, 3, 1, "父亲节", 11, 4, 5, "感恩节"}
            ReDim WeekHolidayInfo((UBound(wt1) + 1) / 4)
            For i As Integer = 0 To (UBound(wt1) + 1) / 4 - 1
                WeekHolidayInfo(i).Month = wt1(i * 4)
                WeekHolidayInfo(i).WeekAtMonth = wt1(i * 4 + 1)
                WeekHolidayInfo(i).WeekDay = wt1(i * 4 + 2)
                WeekHolidayInfo(i).HolidayName = wt1(i * 4 + 3)
            Next
        End Sub

#Region "节气"
        ''' <summary>
        ''' Solar terms are looked up by exact date in the 1990–2030 table, so any date outside that
        ''' range, or any day that is not a term day, gives "".
        ''' </summary>
        Public ReadOnly Property LunarTerm() As String
            Get
                Dim i As Integer, Term As String = ""
                ' The loop does not stop at the first match, so a later matching entry would
                ' replace an earlier one.
                For i = 0 To 983
                    ' mvarDate has no time part from either init method, which lets plain date
                    ' equality match the midnight table entries.
                    If LunarTerminfo(i) = mvarDate Then
                        ' Each year holds 24 entries, so the index Mod 24 gives the term. Example:
                        ' index 26 is 4 Feb 1991, and 26 Mod 24 = 2 gives 立春.
                        Term = mvarLunarTerm(i Mod 24)
                    End If
                Next
                Return Term
            End Get
        End Property
        ''' <summary>
        ''' If no record matches, the property name is never assigned, so the result is Nothing
        ''' rather than "".
        ''' </summary>
        Public ReadOnly Property WeekHoliday() As String
            Get
                Dim i As Integer, nm As Integer, wdn As Integer, d As Date
                ' Because of the extra slot made by the constructor's ReDim, nm includes one
                ' record with Month 0, which never equals a solar month.
                nm = UBound(WeekHolidayInfo)
                For i = 0 To nm
                    If WeekHolidayInfo(i).Month = mvarSolarMonth Then
                        ' Weekday with Sunday first gives 1–7, the same numbering as
                        ' WeekHolidayStruct.WeekDay.
                        wdn = Weekday(mvarDate, FirstDayOfWeek.Sunday)
                        If WeekHolidayInfo(i).WeekDay = wdn Then
                            ' The first of the current month, built as an m/d/y string for CDate.
                            ' It serves as the base for the week count on the next line.
                            d = CDate(mvarSolarMonth & "/" & 1 & "/" & mvarSolarYear)
                            ' DateDiff "ww" with Sunday first counts the Sundays after the 1st up
                            ' to mvarDate. When the 1st falls on or before the holiday's weekday in
                            ' its week, the first such weekday shares the 1st's week, so the nth
                            ' gives n - 1; otherwise n. Example: if May 1 is a Sunday, the second
                            ' Sunday is May 8 with a count of 1. If Nov 1 is a Wednesday, the fourth
                            ' Thursday is Nov 23 with a count of 3; if it is a Friday, Nov 28 with 4.
                            If DateDiff("ww", d, mvarDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) = IIf(Weekday(d, FirstDayOfWeek.Sunday) <= WeekHolidayInfo(i).WeekDay, WeekHolidayInfo(i).WeekAtMonth - 1, WeekHolidayInfo(i).WeekAtMonth) Then WeekHoliday = WeekHolidayInfo(i).HolidayName
                        End If
                    End If
                Next
            End Get
        End Property
        ''' <summary>
        ''' Returns 除夕 on the last day of lunar month 12, otherwise the name from LunarHolidayInfo,
        ''' or "" if neither applies. Reading it briefly replaces the current date, so other code
        ''' must not read the fields while this runs.
        ''' </summary>
        Public ReadOnly Property LunarHoliday() As String
            Get
                Dim nm As Integer, i As Integer, yy As Integer, d1 As Date, d2 As Date
                Dim nd As String = ""
                nm = UBound(LunarHolidayInfo)
                ' Month 12 may have 29 or 30 days, so day 29 is New Year's Eve only if the next
                ' day already belongs to the next lunar year.
                If mvarLunarMonth = 12 And mvarLunarDay = 29 Then
                    yy = mvarLunarYear
                    d2 = mvarDate
                    ' The original solar date is kept in d2 before SolarInitDate overwrites all
                    ' the fields for the following day.
                    d1 = mvarDate.AddDays(1)
                    SolarInitDate(Year(d1), Month(d1), Day(d1))
                    ' After moving one day forward, the lunar year has gone up by one exactly when
                    ' the day just left was the last day of the year.
                    If yy = mvarLunarYear - 1 Then
                        nd = "除夕"
                    End If
                    ' Restores the original date. Every field, including mvarIsLeap, is recomputed
                    ' from the solar date, so the instance ends where it started.
                    SolarInitDate(Year(d2), Month(d2), Day(d2))
                Else
                    ' Day 30 of month 12 is always the last day of the year. The same next-day
                    ' check is still run, and the table loop afterwards can only replace 除夕 if a
                    ' holiday is listed on 12/30.
                    If mvarLunarMonth = 12 And mvarLunarDay = 30 Then
                        yy = mvarLunarYear
                        d2 = mvarDate
                        d1 = mvarDate.AddDays(1)
                        SolarInitDate(Year(d1), Month(d1), Day(d1))
                        If yy = mvarLunarYear - 1 Then
                            nd = "除夕"
                        End If
                        SolarInitDate(Year(d2), Month(d2), Day(d2))
                    End If
                    For i = 0 To nm
                        ' A holiday in a leap month is skipped, so a leap 正月 15 is not reported as
                        ' 元宵节. The first matching record wins.
                        If Not mvarIsLeap And LunarHolidayInfo(i).Month = mvarLunarMonth And LunarHolidayInfo(i).Day = mvarLunarDay Then
                            nd = LunarHolidayInfo(i).HolidayName
                            Exit For
                        End If
                    Next
                End If
                Return nd
            End Get
        End Property
        ''' <summary>
        ''' Matches on solar month and day only, so the same name comes back every year. The first
        ''' matching record wins, and no match gives "".
        ''' </summary>
        Public ReadOnly Property SolarHoliday() As String
            Get
                Dim nm As Integer, i As Integer, nd As String = ""
                nm = UBound(SolarHolidayInfo)
                For i = 0 To nm
                    If SolarHolidayInfo(i).Month = mvarSolarMonth And SolarHolidayInfo(i).Day = mvarSolarDay Then
                        nd = SolarHolidayInfo(i).HolidayName
                        Exit For
                    End If
                Next
                Return nd
            End Get
        End Property
#End Region

#Region "公历日期和农历日期"

        Public ReadOnly Property IsLeap() As Boolean
            Get
                IsLeap = mvarIsLeap
            End Get
        End Property

        ''' <summary>
        ''' Shows "*" when neither init method has run, because mvarLunarDay is then 0.
        ''' </summary>
        Public ReadOnly Property LunarDay() As String
            Get
                ' LunarDayNames(0) is a placeholder; valid lunar days are 1–30.
                LunarDay = LunarDayNames(mvarLunarDay)
            End Get
        End Property

        Public ReadOnly Property LunarMonth() As String
            Get
                ' A leap month gets the same name as its regular month. Callers that need to tell
                ' them apart must check IsLeap as well.
                LunarMonth = LunarMonthNames(mvarLunarMonth)
            End Get
        End Property

        Public ReadOnly Property LunarYear() As Integer
            Get
                LunarYear = mvarLunarYear
            End Get
        End Property

        '周
        Public ReadOnly Property SolarWeekDay() As Integer
            Get
                ' DayOfWeek converts to 0 for Sunday through 6 for Saturday, which is one less
                ' than the Weekday() numbering used by WeekHoliday and CNWeekDayStr.
                SolarWeekDay = mvarDate.DayOfWeek
            End Get
        End Property

        Public ReadOnly Property SolarDay() As Integer
            Get
                SolarDay = mvarSolarDay
            End Get
        End Property

        Public ReadOnly Property SolarMonth() As Integer
            Get
                SolarMonth = mvarSolarMonth
            End Get
        End Property

        Public ReadOnly Property SolarYear() As Integer
            Get
                SolarYear = mvarSolarYear
            End Get
        End Property
#End Region

#Region "起始和属相"
        ''' <summary>
        ''' Compares the given parts with the system date from Today, not with the stored date.
        ''' </summary>
        Function IsToday(ByVal y As Integer, ByVal m As Integer, ByVal d As Integer) As Boolean
            If Year(Today) = y And Month(Today) = m And Day(Today) = d Then IsToday = True Else IsToday = False
        End Function

        '纪年：按帝王年号及建国年份表示
        Public Function CNEra(ByVal y As Integer) As String
            ' Below 1875 no era applies and 未知 is returned.
            If y < 1875 Then
                ' Each branch below counts years from the first year of its era, and that first
                ' year is written as 元年. From 1949 onwards the text counts anniversaries instead.
                CNEra = "未知"
            ElseIf y <= 1908 Then
                CNEra = "清朝光绪"
                If y = 1875 Then
                    CNEra = CNEra + "元年"
                Else
                    ' Year n of the era is y - 1874, with 1875 itself as 元年. For example, 1908
                    ' gives 三十四年.
                    CNEra = CNEra + CNNumber(CStr(y - 1874)) + "年"
                End If
            ElseIf y <= 1911 Then
                ' 1909 is 元年, so 1910 gives 1910 - 1909 + 1 = 2, which reads 宣统二年.
                CNEra = "清朝宣统"
                If y = 1909 Then
                    CNEra = CNEra + "元年"
                Else
                    CNEra = CNEra + CNNumber(CStr(y - 1909 + 1)) + "年"
                End If
            ElseIf y < 1949 Then
                CNEra = "中华民国"
                If y = 1912 Then
                    CNEra = CNEra + "元年"
                Else
                    ' Example: 1948 gives 1948 - 1912 + 1 = 37, which reads 中华民国三十七年.
                    CNEra = CNEra + CNNumber(CStr(y - 1912 + 1)) + "年"
                End If
            Else
                CNEra = "中华人民共和国成立"
                ' 1949 itself reads 中华人民共和国成立了. 2000 replaces the whole text with 千禧年. Any other
                ' year adds the anniversary count, so 1999 gives 1999 - 1949 = 50, which reads
                ' 五十周年.
                Select Case y
                    Case 1949
                        CNEra = CNEra + "了"
                    Case 2000
                        CNEra = "千禧年"
                    Case Else
                        CNEra = CNEra + CNNumber(CStr(y - 1949)) + "周年"
                End Select
            End If
        End Function

        ' 岁次：以1864年甲子年为起点推算干支。
        Public Function LunarGanZhi(ByVal num As Integer) As String
            Dim y As Integer
            ' The remainder gives the position in the 60-year cycle, counting 1864 as position 0.
            y = (num - 1864) Mod 60
            ' The stem repeats every 10 positions and the branch every 12. Example: 2024 gives 160
            ' Mod 60 = 40, then 40 Mod 10 = 0 gives 甲 and 40 Mod 12 = 4 gives 辰, so the result is
            ' 甲辰.
            LunarGanZhi = mvarLunarGan(y Mod 10) & mvarLunarZhi(y Mod 12)
        End Function

        '生肖给与中文表示
        Public Function YearAttribute(ByVal y As Integer) As String
            ' Counts from 1900 as 鼠. Example: 2024 gives 124 Mod 12 = 4, which is 龙. The animal
            ' follows whatever year is passed, and LunarYear differs from SolarYear between 1
            ' January and lunar new year.
            YearAttribute = mvarLunarAnimals((y - 1900) Mod 12)
        End Function
#End Region

#Region "中文数字"
        '十进制数值转换到中文数字
        Public Function CNNumber(ByVal Dxs As String) As String
            ' Builds the Chinese numeral from right to left. Each digit gets the place unit for
            ' its position, and the new piece is put in front of the text built so far.
            Dim DxsStr As String
            Dim ZWStr As String '用于存放截出并转换的数字。
            Dim i As Integer, LenDxs As Integer
            Dim m As String
            ' Blank or whitespace-only input returns "" before any digit is read.
            If Trim(Dxs) = "" Then Return ""
            LenDxs = Len(Trim(Dxs)) '用于判断要转换的字符串的长度。

            For i = 1 To LenDxs '开始循环，截取并转换要转换的字符串。
                ' Right then Left picks the i-th digit from the right. Example: for "105" with i =
                ' 2, Right gives "05" and Left gives "0".
                DxsStr = Right(Trim(Dxs), i) '截取要转换的字符串中的一个数字。
                DxsStr = Left(DxsStr, 1) '截取要转换的字符串中的一个数字。
                DxsStr = Converts(DxsStr) '调用函数开始转换。
                ' i is the place from the right, so i = 1 is units, 2 is tens, 5 is 万 and 9 is 亿.
                Select Case i
                    Case 1
                        ' A units zero becomes empty, so numbers ending in 0 get no trailing 零.
                        If DxsStr = "零" Then DxsStr = "" Else DxsStr = DxsStr & ""
                    Case 2
                        If DxsStr = "零" Then DxsStr = "零" Else DxsStr = DxsStr & "十"
                    Case 3
                        If DxsStr = "零" Then DxsStr = "零" Else DxsStr = DxsStr & "百"
                    Case 4
                        If DxsStr = "零" Then DxsStr = "零" Else DxsStr = DxsStr & "千"
                    Case 5
                        ' A zero in the 万 place still emits 万, so the unit is not lost. Example:
                        ' "100000" builds "" and drops three zeros, then gets 万 at i = 5 and 一十 at
                        ' i = 6, giving 一十万.
                        If DxsStr = "零" Then DxsStr = "万" Else DxsStr = DxsStr & "万"
                    Case 6
                        If DxsStr = "零" Then DxsStr = "零" Else DxsStr = DxsStr & "十"
                    Case 7
                        If DxsStr = "零" Then DxsStr = "零" Else DxsStr = DxsStr & "百"
                    Case 8
                        If DxsStr = "零" Then DxsStr = "零" Else DxsStr = DxsStr & "千"
                    Case 9
                        ' Works like the 万 position: a zero in the 亿 place still emits 亿.
                        If DxsStr = "零" Then DxsStr = "亿" Else DxsStr = DxsStr & "亿"
                End Select



                ' ZWStr starts as Nothing, and Trim and & treat it as "", so m is "" on the first
                ' pass.
                m = Left(Trim(ZWStr), 1)
                ' A zero is added only when the text so far is not empty and does not already start
                ' with 零, 万 or 亿, so runs of zeros collapse into one and none stands at the end.
                ' Example: "105" builds 五, then 零五, then 一百零五; "100" builds 一百.
                If DxsStr = "零" Then
                    Select Case m
                        Case "零", ""
                            ZWStr = ZWStr
                        Case "万"
                            ZWStr = ZWStr
                        Case "亿"
                            ZWStr = ZWStr
                        Case Else
                            ZWStr = DxsStr & ZWStr
                    End Select
                Else
                    ZWStr = DxsStr & ZWStr
                End If

            Next
            ' For the tens of 10–19 the digit is kept, so "15" gives 一十五.
            CNNumber = ZWStr
        End Function

        '下面定义一个子函数用于转换数字（被调函数）：
        Private Function Converts(ByVal NumStr As String) As String
            ' Val turns a one-character string into its digit. A non-digit character gives 0 and
            ' so becomes 零.
            Select Case Val(NumStr)
                Case 0
                    Converts = "零"
                Case 1
                    Converts = "一"
                Case 2
                    Converts = "二"
                Case 3
                    Converts = "三"
                Case 4
                    Converts = "四"
                Case 5
                    Converts = "五"
                Case 6
                    Converts = "六"
                Case 7
                    Converts = "七"
                Case 8
                    Converts = "八"
                Case 9
                    Converts = "九"
            End Select
        End Function

        '将农历日数转化为汉字显示的方法：
        Public Function CNDayStr(ByVal d As Integer) As String
            ' Formats a lunar day number the same way as LunarDayNames, but works out the text
            ' instead of looking it up.
            Select Case d
                Case 0
                    CNDayStr = ""
                ' The multiples of ten are handled first, because the general path would join
                ' nStr1(0), which is 日, and give 初日, 十日 or 廿日.
                Case 10
                    CNDayStr = "初十"
                Case 20
                    CNDayStr = "二十"
                Case 30
                    CNDayStr = "三十"
                Case Else
                    ' The tens prefix comes from d \ 10. Example: 5 gives 初, 15 gives 十, and 21
                    ' gives 廿.
                    CNDayStr = nStr2(d \ 10)
                    ' Adds the units digit. Example: 21 gives 廿 followed by 一, which makes 廿一.
                    CNDayStr = CNDayStr & nStr1(d Mod 10)
            End Select
        End Function

#End Region

#Region "中文"

        ' 显示汉字的月份的函数
        Public Function CNMonthStr(ByVal d As Integer) As String
            ' Handles month numbers 1–12 with no leading 一: 10 gives 十, and 11 gives 十 plus 一,
            ' which is 十一.
            If d < 10 Then
                CNMonthStr = Converts(CStr(d Mod 10))
            ElseIf d = 10 Then
                CNMonthStr = "十"
            Else
                CNMonthStr = "十" + Converts(CStr(d Mod 10))
            End If
        End Function

        '专门显示汉字的年份的函数
        Public Function CNYearStr(ByVal d As Integer) As String
            Dim i As Integer, reStr As String
            Dim LenStr As Integer
            LenStr = Len(d.ToString)
            reStr = ""
            For i = 1 To LenStr
                ' Each decimal digit is converted on its own with no place units, so 2024 gives
                ' 二零二四.
                reStr = reStr + Converts(Mid(d.ToString, i, 1))
            Next
            Return reStr
        End Function

        '下面是星期的设置：
        Public Function CNWeekDayStr()
            Dim nwn()
            nwn = {"一", "日", "一", "二", "三", "四", "五", "六"}
            ' Weekday with Sunday first returns 1–7, so index 0 of nwn is never read. Example: a
            ' Wednesday gives 4, which makes 星期三.
            CNWeekDayStr = "星期" & nwn(Weekday(mvarDate, FirstDayOfWeek.Sunday))
        End Function
#End Region

#Region "星座"
        ''' <summary>
        ''' Only month and day matter. They are placed in the year 2000, so 29 February is a valid
        ''' date, and the Select ranges together cover every day of that year.
        ''' </summary>
        Public Function Constellation(ByVal m As Integer, ByVal d As Integer) As String
            Dim nDate As Date, y As Integer, DateString As String
            y = 2000
            DateString = CStr(m) & "/" & CStr(d) & "/" & CStr(y)
            ' CDate parses the m/d/y string built on the line above. A month or day that does not
            ' exist in 2000 makes the conversion fail before the Select is reached.
            nDate = CDate(DateString)
            Select Case nDate
                Case #3/21/2000# To #4/19/2000#
                    Constellation = "白羊"
                Case #4/20/2000# To #5/20/2000#
                    Constellation = "金牛"
                Case #5/21/2000# To #6/21/2000#
                    Constellation = "双子"
                Case #6/22/2000# To #7/22/2000#
                    Constellation = "巨蟹"
                Case #7/23/2000# To #8/22/2000#
                    Constellation = "狮子"
                Case #8/23/2000# To #9/22/2000#
                    Constellation = "处女"
                Case #9/23/2000# To #10/23/2000#
                    Constellation = "天秤"
                Case #10/24/2000# To #11/21/2000#
                    Constellation = "天蝎"
                Case #11/22/2000# To #12/21/2000#
                    Constellation = "射手"
                ' Capricorn crosses the year boundary, so it needs two ranges: one at the end of
                ' the year and one from 1 January.
                Case #12/22/2000# To #12/31/2000#
                    Constellation = "摩蝎"
                Case #1/1/2000# To #1/19/2000#
                    Constellation = "摩蝎"
                Case #1/20/2000# To #2/18/2000#
                    Constellation = "水瓶"
                Case #2/19/2000# To #3/20/2000#
                    Constellation = "双鱼"
                Case Else
                    Constellation = ""
            End Select
        End Function

#End Region

#Region "农历计算"
        '农历某年的总天数
        Private Function lYearDays(ByVal y As Integer) As Integer
            ' Valid for y from 1900 to 2049, the range filled by the constructor.
            Return LunarYearDays(y - 1900)
        End Function

        '农历某年某月的天数
        Private Function lMonthDays(ByVal y As Integer, ByVal m As Integer) As Integer
            ' Months 1–12 test the single bit &H10000 >> m, which is bit 15 for month 1 down to
            ' bit 4 for month 12. A set bit means a 30-day month, and a clear bit means 29 days.
            If (LunarInfo(y - 1900) And &H1000FFFF And (&H10000 >> m)) <> 0 Then
                Return 30
            Else
                Return 29
            End If
        End Function

        '农历某年闰月的天数
        Private Function leapDays(ByVal y As Integer) As Integer
            If leapMonth(y) <> 0 Then
                ' Bit &H10000, which lies just above the month bits, gives the length of the leap
                ' month. It is read only when leapMonth reports a leap month.
                If (LunarInfo(y - 1900) And &H10000) <> 0 Then
                    Return 30
                Else
                    Return 29
                End If
            Else
                Return 0
            End If
        End Function

        '农历某年闰哪个月，没有闰月返回0
        Private Function leapMonth(ByVal y As Integer) As Integer
            ' The low four bits hold the number of the leap month, where 0 means the year has
            ' none.
            Return LunarInfo(y - 1900) And &HF
        End Function

        '公历某年某月的天数
        Private Function SolarDays(ByVal y As Integer, ByVal m As Integer) As Integer
            ' Gregorian leap-year rule: 1900 is not a leap year because it is divisible by 100 but
            ' not by 400, while 2000 is.
            If y Mod 4 = 0 And (y Mod 100 <> 0 Or y Mod 400 = 0) Then
                If m = 2 Then
                    SolarDays = 29
                Else
                    SolarDays = SolarMonthObject(m - 1)
                End If
            Else
                If m = 2 Then
                    SolarDays = 28
                Else
                    SolarDays = SolarMonthObject(m - 1)
                End If
            End If
        End Function

        '由农历日期计算公历日期
        Public Sub LunarInitDate(ByVal y As Integer, ByVal m As Integer, ByVal d As Integer, Optional ByVal LeapFlag As Boolean = False)
            ' The lunar fields store the input as given. The solar fields are then derived from
            ' the day offset worked out below.
            mvarLunarYear = y
            mvarLunarMonth = m
            mvarLunarDay = d
            Dim i As Integer, leap As Integer
            Dim offset As Integer = 0
            ' Adds up the whole lunar years before y, counting from lunar 1900-01-01.
            For i = 1900 To y - 1
                offset = offset + LunarYearDays(i - 1900)
            Next
            leap = leapMonth(y)
            ' LeapFlag counts only when m is that year's leap month. For any other month it is
            ' ignored and mvarIsLeap is set to False.
            If Not (m = leap) Then
                mvarIsLeap = False
            Else
                mvarIsLeap = LeapFlag
            End If
            ' With no leap month, or one that comes after m, the offset is simply the regular
            ' months before m.
            If m < leap Or leap = 0 Then
                For i = 1 To m - 1
                    offset = offset + lMonthDays(y, i)
                Next
            Else
                If Not mvarIsLeap Then
                    For i = 1 To m - 1
                        offset = offset + lMonthDays(y, i)
                    Next
                    ' The leap month follows its regular month, so it is counted only for months
                    ' after it. When m equals leap and the flag is off, the regular month is
                    ' meant, and its leap copy comes later.
                    If m > leap Then
                        offset = offset + leapDays(y)
                    End If
                Else
                    ' For the leap month itself, months 1 to m include the regular month m, which
                    ' comes before it.
                    For i = 1 To m
                        offset = offset + lMonthDays(y, i)
                    Next
                End If
            End If
            ' d is 1-based, so lunar 1900-01-01 gives offset 1.
            offset = offset + d
            ' The base is one day before lunar 1900-01-01. Example: offset 1 gives 31 Jan 1900,
            ' the same base that SolarInitDate counts from.
            mvarDate = DateAdd("d", offset, #1/30/1900#)
            mvarSolarYear = Year(mvarDate)
            mvarSolarMonth = Month(mvarDate)
            mvarSolarDay = Day(mvarDate)
        End Sub

        '由公历日期计算农历日期
        Public Sub SolarInitDate(ByVal y As Integer, ByVal m As Integer, ByVal d As Integer)
            mvarSolarYear = y
            mvarSolarMonth = m
            mvarSolarDay = d
            Dim i As Integer, leap As Integer
            Dim offset As Integer
            Dim temp As Integer
            ' mvarDate is midnight with no time part, as in LunarInitDate, for LunarTerm.
            mvarDate = DateSerial(y, m, d)
            ' offset counts the days after lunar 1900-1-1 (31 Jan 1900), so the date must lie
            ' from 31 Jan 1900 to the end of lunar 2049.
            offset = DateDiff("d", #1/31/1900#, mvarDate)
            ' Whole lunar years come off first, from LunarYearDays.
            i = 1900
            ' Each pass removes one lunar year while the remaining days still reach a full year.
            ' Example: offset 0 stays in 1900.
            temp = lYearDays(i)
            Do While offset >= temp
                offset = offset - temp
                i = i + 1
                temp = lYearDays(i)
            Loop
            mvarLunarYear = i
            ' Then the months of that year, the leap month right after the regular month leap.
            leap = leapMonth(mvarLunarYear)
            ' The flag is cleared first, so a leap flag left over from an earlier call does not
            ' carry into this date.
            mvarIsLeap = False
            i = 1
            Do
                ' The offset is zero-based within the year. A month is skipped only when the
                ' remaining days reach its full length.
                temp = lMonthDays(mvarLunarYear, i)
                If offset < temp Then Exit Do
                offset = offset - temp
                ' After the regular month numbered leap, its leap copy is tested before moving to
                ' the next month number. If the day falls inside it, the month number stays the
                ' same and the date is marked as leap.
                If i = leap Then
                    temp = leapDays(mvarLunarYear)
                    If offset < temp Then
                        mvarIsLeap = True
                        Exit Do
                    End If
                    offset = offset - temp
                End If
                i = i + 1
            Loop
            mvarLunarMonth = i
            ' The remaining offset is zero-based, so 1 is added. Example: offset 0 in month 1
            ' gives lunar day 1.
            mvarLunarDay = offset + 1
        End Sub
#End Region
    End Class
End Namespace
