' Holds the chart program's shared state in module-level fields and lookup tables, plus routines
' that turn a calendar date and hour into stem and branch characters. ComputeGanzhi counts days
' from the start of year 1, using GetCenturyCorrection to remove leap days the Gregorian calendar
' drops, and writes the day stem and branch into PillarNames(5) and PillarNames(6).
' ComputeMonthStem must run after it, because it reads that day stem to write the hour branch and
' stem into PillarNames(8) and PillarNames(7). UseLateRatHour is read by both routines and decides
' which of them moves to the next day for hour 23. The Get*Index functions turn characters back
' into 1-based table positions, returning 0 when nothing matches, and InitHiddenStems must run
' before HiddenStems is read.
Partial Module BaziChart

    ''' <summary>
    ''' Declares the Windows HTML Help entry point in hhctrl.ocx so any code in the project can call
    ''' it, with the window handle and data arguments passed as 32-bit Integers and the API's result
    ''' returned unchanged.
    ''' </summary>
    Public Declare Function HtmlHelpA Lib "hhctrl.ocx" (ByVal hwndCaller As Integer, _
        ByVal pszFile As String, ByVal uCommand As Integer, _
        ByVal dwData As Integer) As Integer

    Public DefaultScale As Single = 12
    Public TitleText As String
    Public Notice As String
    Public LabelText As String
    Public Note As String
    Public FooterText As String
    Public LineSpacing As Short = 16
    Public Const BaseYear As Short = 2000
    Public PrefixText As String
    Public SuffixText As String
    Public EmptyText As String = ""
    Public SeparatorText As String
    Public HeaderText As String
    Public PageIndex As Integer
    Public ReportTitle As String
    Public RowCount As Integer
    Public CaptionText As String
    Public BlankText As String = ""
    Public JieDay As Short
    Public YearBranchText As String
    Public HiddenStemCounts(10) As Short
    Public HiddenStemSummary As String
    Public DayNameText As String
    Public ChartText As String
    Public FlowingYear As Integer
    Public IsCalendarLoaded As Boolean
    Public ZodiacText As String
    Public ElementText As String
    Public GodText As String
    Public StarText As String
    Public UseSolarTerms As Boolean
    Public BirthInputText As String
    Public HasChosenFavouredGods As Boolean
    Public FirstLuckAge As Short
    Public ChongText As String
    Public ShaText As String
    Public TabooText As String
    Public ShowZodiac As Boolean
    Public PengZuText As String
    Public CurrentYear As Short
    Public NayinText As String
    Public XunKongText As String
    Public LifeStageText As String
    Public ShowWeekday As Boolean
    Public ShowHolidays As Boolean
    Public ShowAuspiciousDays As Boolean
    Public ShowInauspiciousDays As Boolean
    Public ShowTaboos As Boolean
    Public ShowGoodGods As Boolean
    Public ShowEvilGods As Boolean
    Public ShowFiveElements As Boolean
    Public ShowTwentyEightMansions As Boolean
    Public ShowNayin As Boolean
    Public ShowXunKong As Boolean
    Public ShowHiddenStems As Boolean
    Public ShowTenGods As Boolean
    Public ShowChong As Boolean
    Public ShowSha As Boolean
    Public ShowPengZu As Boolean
    Public ShowLifeStage As Boolean
    Public ShowFetalGod As Boolean
    Public ShowDrawing As Boolean
    Public ShowMonthOfficer As Boolean
    Public ShowDayOfficer As Boolean
    Public ShowStarOfDay As Boolean
    Public ShowHourStems As Boolean
    Public ShowHourBranches As Boolean
    Public ShowNoonTime As Boolean
    Public ShowSolarTime As Boolean
    Public ShowEclipse As Boolean
    Public ShowMoonPhase As Boolean
    Public ShowYearNumber As Boolean
    Public ShowAgeMarker As Boolean
    Public ShowBirthHour As Boolean
    Public ShowFortune As Boolean
    Public ShowLuckyColor As Boolean
    Public ShowLuckyDirection As Boolean
    Public UseAltRule38 As Boolean
    Public UseAltRule39 As Boolean
    Public UseAltRule40 As Boolean
    Public UseAltRule41 As Boolean
    Public UseAltRule42 As Boolean
    Public UseAltRule43 As Boolean
    Public UseAltRule44 As Boolean
    Public UseAltRule45 As Boolean
    Public UseAltRule46 As Boolean
    Public UseAltRule47 As Boolean
    Public UseAltRule48 As Boolean
    Public UseAltRule49 As Boolean
    Public UseAltRule50 As Boolean
    Public UseAltRule51 As Boolean
    Public UseAltRule52 As Boolean
    Public UseAltRule53 As Boolean
    Public UseAltRule54 As Boolean
    Public UseAltRule55 As Boolean
    Public UseAltRule56 As Boolean
    Public UseAltRule57 As Boolean
    Public UseAltRule58 As Boolean
    Public UseAltRule59 As Boolean
    Public UseAltRule60 As Boolean
    Public UseAltRule61 As Boolean
    Public UseAltRule62 As Boolean
    Public UseAltRule63 As Boolean
    Public UseAltRule64 As Boolean
    Public UseAltRule65 As Boolean
    Public UseAltRule66 As Boolean
    Public UseAltRule67 As Boolean
    Public UseAltRule68 As Boolean
    Public UseAltRule69 As Boolean
    Public UseAltRule70 As Boolean
    Public UseAltRule71 As Boolean
    Public UseAltRule72 As Boolean
    Public ShowChildHurdles As Boolean
    Public ShowStemBranchStars As Boolean
    Public ShowMinorLuck As Boolean
    Public ShowYearMonthFortune As Boolean
    Public ShowYearStars As Boolean
    Public ShowYearInteractions As Boolean
    Public ShowMajorJunctures As Boolean
    Public ShowLifePalaceTrend As Boolean
    Public ShowBoneWeight As Boolean
    Public ShowYearLuckyDays As Boolean
    Public ShowLifeHexagram As Boolean
    Public ShowYearFortuneStars As Boolean
    Public ShowGuiguzi As Boolean
    Public ShowPersonality As Boolean
    Public ShowMarriage As Boolean
    Public ShowSiblings As Boolean
    Public ShowChildren As Boolean
    Public ShowWealth As Boolean
    Public ShowCareer As Boolean
    Public ShowYizhangjing As Boolean
    Public ShowElementPathology As Boolean
    Public ShowInheritanceAndParents As Boolean
    Public ShowRemedies As Boolean
    Public UseBriefYearFortune As Boolean
    Public ShowYearFortuneAges1To10 As Boolean
    Public ShowYearFortuneAges11To20 As Boolean
    Public ShowYearFortuneAges21To30 As Boolean
    Public ShowYearFortuneAges31To40 As Boolean
    Public ShowYearFortuneAges41To50 As Boolean
    Public ShowYearFortuneAges51To60 As Boolean
    Public ShowYearFortuneAges61To70 As Boolean
    Public ShowYearFortuneAges71To80 As Boolean
    Public ShowYearElementScores As Boolean
    Public ShowFanyinFuyinTable As Boolean
    Public ShowDayStemReading As Boolean
    Public ShowFanyinFuyinAges As Boolean
    Public AddToClientData As Boolean
    ''' <summary>
    ''' Chooses how hour 23 is handled: False makes ComputeGanzhi take the next day's day pillar,
    ''' while True keeps the current day pillar and makes ComputeMonthStem take the hour stem from
    ''' the next day's stem instead.
    ''' </summary>
    Public UseLateRatHour As Boolean
    Public ShowNumberDestiny As Boolean
    Public ShowYearGanzhi As Boolean
    Public ShowPillarReading As Boolean
    Public UseZhongqiLifePalace As Boolean
    Public UseVerticalLayoutYearLeft As Boolean
    Public UseVerticalLayoutYearRight As Boolean
    Public UseHorizontalLayout As Boolean
    Public FirstLineText As String
    Public SecondLineText As String
    Public ThirdLineText As String
    Public ShowHeaderRow As Boolean
    Public ShowFooterRow As Boolean
    Public ShowGridLines As Boolean
    Public ShowBorders As Boolean
    Public ShowShading As Boolean
    Public HighlightText As String
    Public WarningText As String
    Public IsExpanded As Boolean
    Public IsPrinting As Boolean
    Public LeftPaddingText As String
    Public Gender2 As String
    Public CalendarTypeText As String
    Public LeapMonthText As String
    Public CellWidthA As Short
    Public CellWidthB As Short
    Public CellWidthC As Short
    Public EnteredCalendarCode As Short
    Public EnteredYear As Short
    Public EnteredMonth As Short
    Public EnteredDay As Short
    Public EnteredHour As Short
    Public EnteredMinute As Short
    Public EnteredGenderCode As Short
    Public EnteredLeapMonthCode As Short
    Public TrueSolarYear As Short
    Public TrueSolarMonth As Short
    Public TrueSolarDay As Short
    ''' <summary>
    ''' The true-solar birth hour 0–23, which callers pass to ComputeMonthStem as its hour.
    ''' </summary>
    Public TrueSolarHour As Short
    Public TrueSolarMinute As Short
    Public LunarBirthYear As Short
    Public LunarBirthMonth As Short
    Public LunarBirthDay As Short
    Public LabelWidth As Short
    Public LabelHeight As Short
    Public IconSize As Short
    Public IconPadding As Short
    ''' <summary>
    ''' Slots used by the code here: 5 and 6 hold the day stem and branch from ComputeGanzhi, and 7
    ''' and 8 hold the hour stem and branch from ComputeMonthStem.
    ''' </summary>
    Public PillarNames(8) As String
    ''' <summary>
    ''' Rows 0–12 are indexed by branch number, with three columns per row; only InitHiddenStems
    ''' fills it, and a full-width space marks an empty column.
    ''' </summary>
    Public HiddenStems(12, 2) As String
    Public FetalPillars(1) As String
    Public LifePalacePillars(1) As String
    Public LuckPillars(9) As String
    Public YearsToLuckStart As Short
    Public MonthsToLuckStart As Short
    Public DaysToLuckStart As Short
    Public LuckStartYear As Short
    Public ElementNames(3) As String
    ''' <summary>
    ''' Holds the last value written by SetStemValueA; an input that matches no stem leaves it as it
    ''' was.
    ''' </summary>
    Public StemValueA As Short
    ''' <summary>
    ''' Holds the last value written by SetStemValueB, which ComputeMonthStem reads right after
    ''' setting it.
    ''' </summary>
    Public StemValueB As Short
    Public IsBirthInputValid As Boolean
    Public LongTextA(100) As String
    Public LongTextB(100) As String
    Public TextOffset As Short
    Public ConstantTable(31) As String
    Public MaxLineLength As Short
    Public LuckChangeDay As Short
    Public LuckChangeMonth As Short
    Public IsBuildAborted As Boolean
    Public PrimaryLabel As String
    Public SecondaryLabel As String
    Public UseAltRule127 As Boolean
    Public TextA As String
    Public TextB As String
    Public TextC As String
    Public TextD As String
    Public TextE As String
    Public TextF As String
    Public TextG As String
    Public TextH As String
    Public TextI As String
    Public TextJ As String
    Public ListIndexA As Short
    Public ListTextA As String
    Public ListTextB As String
    Public ListTextC As String
    Public ListTextD As String
    Public ListIndexB As Short
    Public ListTextE As String
    Public GridTableA(2, 4) As String
    Public GridTableB(2, 8) As String
    ''' <summary>
    ''' Built from the executable's folder when the module's fields are initialized, so it always
    ''' points to Client.dat beside the program.
    ''' </summary>
    Public ClientDataFile As String = My.Application.Info.DirectoryPath & "\Client.dat"
    ''' <summary>
    ''' Slot 0 is 0 and slots 1–60 hold one weight each, so the table can be indexed with the same
    ''' 1-based number GetCycleIndex returns.
    ''' </summary>
    Public JiaziWeights() As Single = New Single(60) {0, 1.2, 0.9, 0.6, 0.7, 1.2, 0.5, 0.9, 0.8, 0.7, 0.8, 1.5, 0.9, 1.6, 0.8, 0.8, 1.9, 1.2, 0.6, 0.8, _
        0.7, 0.5, 1.5, 0.6, 1.6, 1.5, 0.7, 0.9, 1.2, 1, 0.7, 1.5, 0.6, 0.5, 1.4, 1.4, 0.9, 0.7, _
        0.7, 0.9, 1.2, 0.8, 0.7, 1.3, 0.5, 1.4, 0.5, 0.9, 1.7, 0.5, 0.7, 1.2, 0.8, 0.8, 0.6, 1.9, _
        0.6, 0.8, 1.6, 1, 0.6}
    ''' <summary>
    ''' Slot 0 is 0, and slots 1–12 can be indexed directly by a 1-based month or branch number.
    ''' </summary>
    Public MonthWeights() As Single = New Single(12) {0, 0.6, 0.7, 1.8, 0.9, 0.5, 1.6, 0.9, 1.5, 1.8, 0.8, 0.9, _
        0.5}
    ''' <summary>
    ''' Slot 0 is 0, and slots 1–30 can be indexed directly by a day number.
    ''' </summary>
    Public DayWeights() As Single = New Single(30) {0, 0.5, 1, 0.8, 1.5, 1.6, 1.5, 0.8, 1.6, 0.8, 1.6, 0.9, 1.7, _
        0.8, 1.7, 1, 0.8, 0.9, 1.8, 0.5, 1.5, 1, 0.9, 0.8, 0.9, 1.5, 1.8, 0.7, 0.8, 1.6, _
        0.6}
    Public HourWeights() As Single = New Single(12) {0, 1.6, 0.6, 0.7, 1, 0.9, 1.6, 1, 0.8, 0.8, 0.9, 0.6, _
        0.6}
    ''' <summary>
    ''' Slot 0 is a placeholder space; GetStemIndex searches only slots 1–10, so the placeholder is
    ''' never matched and stem numbers start at 1.
    ''' </summary>
    Public HeavenlyStems() As String = New String(10) {" ", "甲", "乙", "丙", "丁", "戊", "己", "庚", "辛", _
        "壬", "癸"}
    ''' <summary>
    ''' Slot 0 is a placeholder space that GetBranchIndex never compares, so branch numbers run 1 子
    ''' to 12 亥.
    ''' </summary>
    Public EarthlyBranches() As String = New String(12) {" ", "子", "丑", "寅", "卯", "辰", "巳", "午", "未", _
        "申", "酉", "戌", "亥"}
    ''' <summary>
    ''' Each entry is a stem followed by a branch, from 甲子 at 1 to 癸亥 at 60; ComputeGanzhi splits an
    ''' entry with Mid into its two characters.
    ''' </summary>
    Public SixtyCycleNames() As String = New String(60) {" ", "甲子", "乙丑", "丙寅", "丁卯", "戊辰", "己巳", "庚午", "辛未", "壬申", _
        "癸酉", "甲戌", "乙亥", "丙子", "丁丑", "戊寅", "己卯", "庚辰", "辛巳", "壬午", _
        "癸未", "甲申", "乙酉", "丙戌", "丁亥", "戊子", "己丑", "庚寅", "辛卯", "壬辰", _
        "癸巳", "甲午", "乙未", "丙申", "丁酉", "戊戌", "己亥", "庚子", "辛丑", "壬寅", _
        "癸卯", "甲辰", "乙巳", "丙午", "丁未", "戊申", "己酉", "庚戌", "辛亥", "壬子", _
        "癸丑", "甲寅", "乙卯", "丙辰", "丁巳", "戊午", "己未", "庚申", "辛酉", "壬戌", _
        "癸亥"}
    ''' <summary>
    ''' February is 28 here because ComputeGanzhi adds the leap day separately; slot 0 is never
    ''' read, since its month loop stops at index 1.
    ''' </summary>
    Public DaysInMonth() As Integer = New Integer(12) {0, 31, 28, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}
    ''' <summary>
    ''' Indexed by digit value 0–9, which is how ToChineseYearDigits reads it.
    ''' </summary>
    Public ChineseDigits() As String = New String(9) {"零", "一", "二", "三", "四", "五", "六", "七", "八", _
        "九"}
    Public ChineseMonthNames() As String = New String(12) {"零", "一", "二", "三", "四", "五", "六", "七", "八", _
        "九", "十", "十一", "十二"}
    ''' <summary>
    ''' Slot 0 is filler so a lunar day number 1–30 indexes its name directly.
    ''' </summary>
    Public ChineseDayNames() As String = New String(30) {"零", "初一", "初二", "初三", "初四", "初五", "初六", "初七", "初八", "初九", _
        "初十", "十一", "十二", "十三", "十四", "十五", "十六", "十七", "十八", "十九", _
        "二十", "二一", "二二", "二三", "二四", "二五", "二六", "二七", "二八", "二九", _
        "三十"}
    Public PlaceholderValues() As String = New String(8) {0, 0, 0, 0, 0, 0, 0, 0, 0}
    ''' <summary>
    ''' This table and SolarTermsSecondHalf pair up by index, so slot 1 gives 小寒 and 大寒, slot 2
    ''' gives 立春 and 雨水, and so on to slot 12; slot 0 is filler.
    ''' </summary>
    Public SolarTermsFirstHalf() As String = New String(12) {"零", "小寒", "立春", "惊蛰", "清明", "立夏", "芒种", "小暑", "立秋", "白露", _
        "寒露", "立冬", "大雪"}
    Public SolarTermsSecondHalf() As String = New String(12) {"零", "大寒", "雨水", "春分", "谷雨", "小满", "夏至", "大暑", "处暑", "秋分", _
        "霜降", "小雪", "冬至"}
    ''' <summary>
    ''' Slot 1 is Monday through slot 7 Sunday; slot 0 is an empty string.
    ''' </summary>
    Public WeekdayNames() As String = New String(7) {"", "星期一", "星期二", "星期三", "星期四", "星期五", "星期六", "星期日"}
    ''' <summary>
    ''' Slots 1–12 hold the twelve names; slot 0 is filler.
    ''' </summary>
    Public DayOfficerNames() As String = New String(12) {"零", "太岁", "青龙", "丧门", "六合", "官符", "小耗", "大耗", "朱雀", "白虎", _
        "贵神", "吊客", "病符"}

    ''' <summary>
    ''' Must run before any read of HiddenStems, whose entries are Nothing until then. Rows follow
    ''' GetBranchIndex numbers, so row 1 is 子 and row 3 is 寅. Column 1 is filled in every row from 1
    ''' to 12, while columns 0 and 2 may hold the full-width blank: row 1 has only 癸 in column 1,
    ''' and row 3 has 丙, 甲 and 戊.
    ''' </summary>
    Public Sub InitHiddenStems()
        HiddenStems(0, 0) = "　"
        HiddenStems(0, 1) = "　"
        HiddenStems(0, 2) = "　"
        HiddenStems(1, 0) = "　"
        HiddenStems(1, 1) = "癸"
        HiddenStems(1, 2) = "　"
        HiddenStems(2, 0) = "辛"
        HiddenStems(2, 1) = "己"
        HiddenStems(2, 2) = "癸"
        HiddenStems(3, 0) = "丙"
        HiddenStems(3, 1) = "甲"
        HiddenStems(3, 2) = "戊"
        HiddenStems(4, 0) = "　"
        HiddenStems(4, 1) = "乙"
        HiddenStems(4, 2) = "　"
        HiddenStems(5, 0) = "癸"
        HiddenStems(5, 1) = "戊"
        HiddenStems(5, 2) = "乙"
        HiddenStems(6, 0) = "庚"
        HiddenStems(6, 1) = "丙"
        HiddenStems(6, 2) = "戊"
        HiddenStems(7, 0) = "己"
        HiddenStems(7, 1) = "丁"
        HiddenStems(7, 2) = "　"
        HiddenStems(8, 0) = "乙"
        HiddenStems(8, 1) = "己"
        HiddenStems(8, 2) = "丁"
        HiddenStems(9, 0) = "壬"
        HiddenStems(9, 1) = "庚"
        HiddenStems(9, 2) = "戊"
        HiddenStems(10, 0) = "　"
        HiddenStems(10, 1) = "辛"
        HiddenStems(10, 2) = "　"
        HiddenStems(11, 0) = "丁"
        HiddenStems(11, 1) = "戊"
        HiddenStems(11, 2) = "辛"
        HiddenStems(12, 0) = "甲"
        HiddenStems(12, 1) = "壬"
        HiddenStems(12, 2) = "　"
    End Sub

    ''' <summary>
    ''' Does a linear search of slots 1–12 for an exact match, returning the branch number 1–12, or
    ''' 0 when nothing matches. Slot 0 is never compared, so the placeholder space also gives 0. The
    ''' i &gt; 12 test returns before EarthlyBranches(13) would be read.
    ''' </summary>
    Public Function GetBranchIndex(ByRef branch As String) As Short
        Dim i As Short = 1
        Dim Result As Short
        Do Until branch = EarthlyBranches(i)
            i = i + 1
            If i > 12 Then
                Result = 0
                Return Result
            End If
        Loop
        Result = i
        Return Result
    End Function

    ''' <summary>
    ''' Runs the same search over slots 1–10 of HeavenlyStems: 甲 gives 1, 癸 gives 10, and anything
    ''' else, including the slot-0 space or a two-character string, gives 0.
    ''' </summary>
    Public Function GetStemIndex(ByRef stem As String) As Short
        Dim i, Result As Short
        i = 1
        Do Until stem = HeavenlyStems(i)
            i = i + 1
            If i > 10 Then
                Result = 0
                Return Result
            End If
        Loop
        Result = i
        Return Result
    End Function

    ''' <summary>
    ''' Runs the same search over the sixty names and returns 1–60, or 0 when nothing matches;
    ''' pillar is an Object, so each comparison is resolved late-bound at run time.
    ''' </summary>
    Public Function GetCycleIndex(ByRef pillar As Object) As Short
        Dim i, Result As Short
        i = 1
        Do Until pillar = SixtyCycleNames(i)
            i = i + 1
            If i > 60 Then
                Result = 0
                Return Result
            End If
        Loop
        Result = i
        Return Result
    End Function

    ''' <summary>
    ''' Stems five places apart share a value, from 甲 and 己 giving 3 to 戊 and 癸 giving 1. The checks
    ''' are independent Ifs, and an unmatched input leaves StemValueA unchanged.
    ''' </summary>
    Public Sub SetStemValueA(ByRef stem As String)
        If stem = "甲" Or stem = "己" Then
            StemValueA = 3
        End If
        If stem = "乙" Or stem = "庚" Then
            StemValueA = 5
        End If
        If stem = "丙" Or stem = "辛" Then
            StemValueA = 7
        End If
        If stem = "丁" Or stem = "壬" Then
            StemValueA = 9
        End If
        If stem = "戊" Or stem = "癸" Then
            StemValueA = 1
        End If
    End Sub

    ''' <summary>
    ''' Uses the same pairing as SetStemValueA but with values 1, 3, 5, 7 and 9 from 甲/己 to 戊/癸;
    ''' ComputeMonthStem adds this value to a branch number to pick a stem.
    ''' </summary>
    Public Sub SetStemValueB(ByRef stem As String)
        If stem = "甲" Or stem = "己" Then
            StemValueB = 1
        End If
        If stem = "乙" Or stem = "庚" Then
            StemValueB = 3
        End If
        If stem = "丙" Or stem = "辛" Then
            StemValueB = 5
        End If
        If stem = "丁" Or stem = "壬" Then
            StemValueB = 7
        End If
        If stem = "戊" Or stem = "癸" Then
            StemValueB = 9
        End If
    End Sub

    ''' <summary>
    ''' Writes the hour branch into PillarNames(8) and the hour stem into PillarNames(7), reading
    ''' the day stem that ComputeGanzhi left in PillarNames(5), so ComputeGanzhi must run first for
    ''' the same date and hour. An hour above 23 sets no branch and leaves PillarNames(8) as it was.
    ''' </summary>
    Public Sub ComputeMonthStem(ByRef hour As Short)
        ' Hour 23 shares branch 子 with hour 0; the formula below would give 13 for it, which is
        ' past the end of EarthlyBranches.
        If hour = 23 Then PillarNames(8) = "子"
        ' The branch comes from hour, read as a clock hour 0–22. Int((h + 1) / 2 + 1) maps
        ' 0 → 1 子, 1 and 2 → 2 丑, and 21 and 22 → 12 亥.
        If hour < 23 Then PillarNames(8) = EarthlyBranches(Int((hour + 1) / 2 + 1))
        ' This is 0 when PillarNames(5) holds no stem; HeavenlyStems(0) is then a space, and
        ' SetStemValueB keeps its earlier value.
        Dim i As Short = GetStemIndex(PillarNames(5))
        ' For hour 23 with UseLateRatHour True, ComputeGanzhi kept the day pillar, so the next day's
        ' stem is used here instead, with 癸 (10) wrapping to 甲 (1).
        If hour = 23 And UseLateRatHour = True Then
            i = i + 1
            If i = 11 Then i = 1
        End If
        SetStemValueB(HeavenlyStems(i))
        ' StemValueB is 1–9 and the branch is 1–12, so the sum minus one falls in 1–20 and a
        ' single subtraction of 10 is enough. For example, day stem 戊 gives 9, and with 子 (1) that
        ' is 9, 壬; at hour 22, 亥 (12) gives 20, which reduces to 10, 癸.
        Dim stemIndex As Short = StemValueB + GetBranchIndex(PillarNames(8)) - 1
        If stemIndex > 10 Then stemIndex = stemIndex - 10
        PillarNames(7) = HeavenlyStems(stemIndex)
    End Sub

    ''' <summary>
    ''' Counts the leap days that Int((year - 1) / 4) includes but the Gregorian calendar drops. It
    ''' gives 0 through 4 October 1582, 10 from the 1582 switch onward, and one more after each
    ''' century year not divisible by 400, so 1901–2000 and 2001–2100 both give 13 because 2000
    ''' keeps its leap day. Month and day only matter within 1582, and years from 5001 on fall
    ''' through to Else and give 0.
    ''' </summary>
    Public Function GetCenturyCorrection(ByRef year As Short, ByRef month As Short, ByRef day As Short) As Short
        Dim correction As Short
        If year < 1582 Or (year = 1582 And month < 10) Or (year = 1582 And month = 10 And day <= 4) Then
            correction = 0
        ElseIf (year = 1582 And month = 10 And day > 4) Or (year = 1582 And month > 10) Or (year > 1582 And year < 1701) Then
            correction = 10
        ElseIf year >= 1701 And year < 1801 Then
            correction = 11
        ElseIf year >= 1801 And year < 1901 Then
            correction = 12
        ElseIf year >= 1901 And year < 2001 Then
            correction = 13
        ElseIf year >= 2001 And year < 2101 Then
            correction = 13
        ElseIf year >= 2101 And year < 2201 Then
            correction = 14
        ElseIf year >= 2201 And year < 2301 Then
            correction = 15
        ElseIf year >= 2301 And year < 2401 Then
            correction = 16
        ElseIf year >= 2401 And year < 2501 Then
            correction = 16
        ElseIf year >= 2501 And year < 2601 Then
            correction = 17
        ElseIf year >= 2601 And year < 2701 Then
            correction = 18
        ElseIf year >= 2701 And year < 2801 Then
            correction = 19
        ElseIf year >= 2801 And year < 2901 Then
            correction = 19
        ElseIf year >= 2901 And year < 3001 Then
            correction = 20
        ElseIf year >= 3001 And year < 3101 Then
            correction = 21
        ElseIf year >= 3101 And year < 3201 Then
            correction = 22
        ElseIf year >= 3201 And year < 3301 Then
            correction = 22
        ElseIf year >= 3301 And year < 3401 Then
            correction = 23
        ElseIf year >= 3401 And year < 3501 Then
            correction = 24
        ElseIf year >= 3501 And year < 3601 Then
            correction = 25
        ElseIf year >= 3601 And year < 3701 Then
            correction = 25
        ElseIf year >= 3701 And year < 3801 Then
            correction = 26
        ElseIf year >= 3801 And year < 3901 Then
            correction = 27
        ElseIf year >= 3901 And year < 4001 Then
            correction = 28
        ElseIf year >= 4001 And year < 4101 Then
            correction = 28
        ElseIf year >= 4101 And year < 4201 Then
            correction = 29
        ElseIf year >= 4201 And year < 4301 Then
            correction = 30
        ElseIf year >= 4301 And year < 4401 Then
            correction = 31
        ElseIf year >= 4401 And year < 4501 Then
            correction = 31
        ElseIf year >= 4501 And year < 4601 Then
            correction = 32
        ElseIf year >= 4601 And year < 4701 Then
            correction = 33
        ElseIf year >= 4701 And year < 4801 Then
            correction = 34
        ElseIf year >= 4801 And year < 4901 Then
            correction = 34
        ElseIf year >= 4901 And year < 5001 Then
            correction = 35
        Else
            correction = 0
        End If
        Return correction
    End Function

    ''' <summary>
    ''' Derives the day pillar from a running day count: 365 days for each earlier year, plus days
    ''' so far this year, plus leap days, then (13 + count) Mod 60. For 2000-01-01 that is 1999 ×
    ''' 365 + 1 = 729636 plus 499 − 13 = 486 leap days, making 730122, and (13 + 730122) Mod 60 =
    ''' 55, which is 戊午.
    ''' </summary>
    Public Sub ComputeGanzhi(ByRef year As Short, ByRef month As Short, ByRef day As Short, ByRef hour As Short)
        Dim daysBefore As Short = 0
        Dim monthCounter As Short = 1
        Dim monthIndex As Short = month
        ' When the hour is 23 and UseLateRatHour is False, the day pillar comes from the next day.
        ' day is ByRef, so the caller's value is raised here and lowered again at the end.
        ' Everything in between, including GetCenturyCorrection, sees the raised day.
        If hour = 23 And UseLateRatHour = False Then
            day = day + 1
        End If
        ' Sums the lengths of the months before month by walking monthIndex down to 1: March adds
        ' 28 and 31 for 59, and January adds nothing. month must be at least 1, because with 0 the
        ' first pass reads DaysInMonth(-1) and throws.
        Do Until monthCounter = month
            monthIndex = monthIndex - 1
            daysBefore = daysBefore + DaysInMonth(monthIndex)
            monthCounter = monthCounter + 1
        Loop
        ' A day raised past its month's end, such as 31 January becoming 32, just adds one to
        ' dayOfYear, which gives the same count the next date's own month and day would.
        Dim dayOfYear As Short = daysBefore + day
        Dim yearsBefore As Integer = year - 1
        Dim totalDays As Integer = yearsBefore * 365 + dayOfYear
        ' Counts the leap days of all earlier years as every fourth year, less the century
        ' correction.
        Dim leapDays As Integer = Int((year - 1) / 4) - GetCenturyCorrection(year, month, day)
        ' This year's own 29 February counts only from March on; the test is the Gregorian rule,
        ' so 1900 adds nothing and 2000 adds one.
        If ((year Mod 4 = 0 And year Mod 100 <> 0) Or year Mod 400 = 0) And month >= 3 Then
            leapDays = Int((year - 1) / 4) - GetCenturyCorrection(year, month, day) + 1
        End If
        Dim dayNumber As Integer = totalDays + leapDays
        ' Mod 60 gives 0–59, and 0 is read as 60, 癸亥, because the name table starts at 1.
        Dim cycleIndex As Integer = (13 + dayNumber) Mod 60
        If cycleIndex = 0 Then cycleIndex = 60
        Dim ganzhi As String = SixtyCycleNames(cycleIndex)
        ' Every sixty-cycle name is two characters with the stem first, so Mid splits it into day
        ' stem and day branch.
        PillarNames(5) = Mid(ganzhi, 1, 1)
        PillarNames(6) = Mid(ganzhi, 2, 1)
        ' Restores the caller's day by undoing the increment made at the top.
        If hour = 23 And UseLateRatHour = False Then
            day = day - 1
        End If
    End Sub

    ''' <summary>
    ''' Spells a year digit by digit: Mid turns the Short into its decimal text, and each character
    ''' is mapped through ChineseDigits, so 1990 gives 一九九零. Only the first four digits are read,
    ''' and a year below 1000 or below zero throws, because CShort cannot convert the empty or
    ''' minus-sign piece.
    ''' </summary>
    Public Function ToChineseYearDigits(ByRef year As Short) As String
        Dim Result As String
        Dim digit1 As String = ChineseDigits(CShort(Mid(year, 1, 1)))
        Dim digit2 As String = ChineseDigits(CShort(Mid(year, 2, 1)))
        Dim digit3 As String = ChineseDigits(CShort(Mid(year, 3, 1)))
        Dim digit4 As String = ChineseDigits(CShort(Mid(year, 4, 1)))
        Result = digit1 & digit2 & digit3 & digit4
        Return Result
    End Function

End Module
