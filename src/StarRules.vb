''' <summary>
''' 神煞: the symbolic stars. Every rule takes its reference first (a day or year stem, a year, day
''' or month branch, or a whole pillar 干支) and the stem or branch it tests second, as the report
''' modules call them. BuildChart runs PrepareStars, ApplyYearStars, ApplyMonthStars and
''' ApplyDayStars in that order on BaziChart.PillarNames, which fills the counts, flags and texts
''' below; BuildExtraStarText and ComputeHorseFallAges run later in the same build.
''' </summary>
Module StarRules
    ' Counts over the four pillars: each pillar whose branch (or stem, for 天德/月德) carries the star
    ' counts once, whichever reference found it.
    Public PeachBlossomCount As Short
    Public TravelHorseCount As Short
    Public YangBladeScore As Short
    Public ProsperityCount As Short
    Public NobleCount As Short
    Public VoidCount As Short
    Public CanopyCount As Short
    Public LiteraryScore As Short
    Public XueTangStar As Short
    Public CiGuanStar As Short
    Public GeneralStarCount As Short
    Public RobberyStarCount As Short
    Public DeathGodCount As Short
    Public LonelyStarCount As Short
    Public WidowStarCount As Short
    Public GouStarCount As Short
    Public JiaoStarCount As Short
    Public KuiGangCount As Short
    Public GoldenGodCount As Short
    Public GoldenCarriageCount As Short
    Public TaijiStarScore As Short
    ''' <summary>
    ''' 孤鸾日: 1 when the day pillar is one of the eight 孤鸾 days.
    ''' </summary>
    Public LonelyPhoenixFlag As Short
    ' Per pillar, 1 = year … 4 = hour.
    Public VoidFlags(4) As Boolean
    Public CanopyFlags(4) As Boolean
    ''' <summary>
    ''' 文昌 on the pillar.
    ''' </summary>
    Public ScholarFlags(4) As Boolean
    Public HeavenlyVirtueFlag As Boolean
    Public MonthlyVirtueFlag As Boolean
    Public RedLuanFlag As Boolean
    Public HeavenlyJoyFlag As Boolean
    ''' <summary>
    ''' 天罗: 戌 and 亥 both among the branches.
    ''' </summary>
    Public HasHeavenNet As Boolean
    ''' <summary>
    ''' 地网: 辰 and 巳 both among the branches.
    ''' </summary>
    Public HasEarthNet As Boolean
    Public TenEvilsDay As Boolean
    Public YinYangErrorDay As Boolean
    ''' <summary>
    ''' 福星贵人 on a branch.
    ''' </summary>
    Public FortuneStar As Boolean
    ''' <summary>
    ''' 天德 or 月德 in the chart.
    ''' </summary>
    Public VirtueStar As Boolean
    ' Read by the reports but not set here: the code does not show which star they count.
    Public StarScore3 As Short
    Public StarScore4 As Short
    Public StarScore17 As Short
    Public StarScore18 As Short
    Public SevenKillingsCount As Short

    ''' <summary>
    ''' 马倒禄斜 ages (虚岁), 0 = empty slot.
    ''' </summary>
    Public HorseFallAges(4) As Short
    ''' <summary>
    ''' The stars of each pillar, one line each after a "神煞" heading line.
    ''' </summary>
    Public StarSummary As String
    ''' <summary>
    ''' "常用神煞：" and the count of each star in the chart, then the stars of the day pillar itself.
    ''' </summary>
    Public StarNotes As String
    ''' <summary>
    ''' "大运神煞：" and the stars of each luck pillar, one line each.
    ''' </summary>
    Public StarDetails As String
    Public FetalStars As String
    Public PalaceStars As String
    ''' <summary>
    ''' 流年神煞 of 84 years from the birth year (chkliunianshensha).
    ''' </summary>
    Public ExtraStarText As String
    ''' <summary>
    ''' The stars of each flowing year by offset from the year pillar, as FortuneReportBuilder.7 prints
    ''' them after each year.
    ''' </summary>
    Public YearStarNotes(100) As String


    ' Stem tables, indexed by BaziChart.GetStemIndex (甲 = 1); slot 0 holds nothing.
    Private ReadOnly NobleTable() As String = {"", "丑未", "子申", "亥酉", "亥酉", "丑未", "子申", "丑未", "寅午", "卯巳", "卯巳"}
    Private ReadOnly TaijiTable() As String = {"", "子午", "子午", "卯酉", "卯酉", "辰戌丑未", "辰戌丑未", "寅亥", "寅亥", "巳申", "巳申"}
    Private ReadOnly WenChangTable() As String = {"", "巳", "午", "申", "酉", "申", "酉", "亥", "子", "寅", "卯"}
    Private ReadOnly NobleSealTable() As String = {"", "戌", "亥", "丑", "寅", "丑", "寅", "辰", "巳", "未", "申"}
    Private ReadOnly FortuneStarTable() As String = {"", "寅子", "卯丑", "寅子", "亥", "申", "未", "午", "巳", "辰", "卯丑"}
    Private ReadOnly GoldenCarriageTable() As String = {"", "辰", "巳", "未", "申", "未", "申", "戌", "亥", "丑", "寅"}
    ' Month-branch tables, indexed by BaziChart.GetBranchIndex (子 = 1).
    Private ReadOnly HeavenlyVirtueTable() As String = {"", "巳", "庚", "丁", "申", "壬", "辛", "亥", "甲", "癸", "寅", "丙", "乙"}
    Private ReadOnly MonthlyVirtueTable() As String = {"", "壬", "庚", "丙", "甲", "壬", "庚", "丙", "甲", "壬", "庚", "丙", "甲"}
    ' Pillar lists.
    Private Const KuiGangPillars As String = "庚辰 庚戌 壬辰 戊戌"
    Private Const GoldenGodPillars As String = "乙丑 己巳 癸酉"
    Private Const TenEvilsPillars As String = "甲辰 乙巳 丙申 丁亥 戊戌 己丑 庚辰 辛巳 壬申 癸亥"
    Private Const YinYangErrorPillars As String = "丙子 丁丑 戊寅 辛卯 壬辰 癸巳 丙午 丁未 戊申 辛酉 壬戌 癸亥"
    Private Const LonelyPhoenixPillars As String = "甲寅 乙巳 丙午 丁巳 戊午 戊申 辛亥 壬子"

    ''' <summary>
    ''' The star names in the order the texts list them. PillarStars(p, i) marks star i on pillar p:
    ''' rows 1..4 are the year, month, day and hour pillars, row 0 any other pillar being looked at.
    ''' </summary>
    Private ReadOnly StarNames() As String = {"", "天乙贵人", "太极贵人", "文昌", "国印", "福星贵人", "天德", "月德", "天医", "禄神", "羊刃", "金舆", "学堂", "词馆", "将星", "华盖", "驿马", "桃花", "劫煞", "亡神", "孤辰", "寡宿", "红鸾", "天喜", "丧门", "吊客", "披麻", "勾煞", "绞煞", "空亡", "魁罡", "金神"}
    Private PillarStars(4, 31) As Boolean

    ' ---------------------------------------------------------------- lookups

    ''' <summary>
    ''' The branch steps places after the given one, or "" when it is not a branch.
    ''' </summary>
    Private Function BranchAt(ByVal branch As String, ByVal steps As Short) As String
        Dim index As Short = BaziChart.GetBranchIndex(branch)
        If index = 0 Then Return ""
        Return BaziChart.EarthlyBranches((index - 1 + steps) Mod 12 + 1)
    End Function

    ''' <summary>
    ''' True when a lookup found a branch and it is the target; an empty lookup matches nothing.
    ''' </summary>
    Private Function Hits(ByVal found As String, ByVal target As String) As Boolean
        Return found <> "" And found = target
    End Function

    Private Function StemLooksOn(ByVal table() As String, ByVal stem As String, ByVal target As String) As Boolean
        Return Len(target) = 1 And InStr(table(BaziChart.GetStemIndex(stem)), target) > 0
    End Function

    Private Function MonthLooksOn(ByVal table() As String, ByVal monthBranch As String, ByVal target As String) As Boolean
        Return Len(target) = 1 And InStr(table(BaziChart.GetBranchIndex(monthBranch)), target) > 0
    End Function

    Private Function PillarIn(ByVal list As String, ByVal stem As String, ByVal branch As String) As Boolean
        Return Len(stem & branch) = 2 And InStr(list, stem & branch) > 0
    End Function

    ''' <summary>
    ''' The stars of a three-harmony group, counted on from its 桃花 (FengShuiInfo's table): 亡神 2,
    ''' 将星 3, 驿马 5, 华盖 7 and 劫煞 8 branches on. For 申子辰: 桃花酉, 亡神亥, 将星子, 驿马寅, 华盖辰, 劫煞巳.
    ''' </summary>
    Private Function HarmonyStar(ByVal branch As String, ByVal steps As Short) As String
        Return BranchAt(FengShuiInfo.GetPeachBlossomBranch(branch), steps)
    End Function

    ''' <summary>
    ''' 阳男阴女 take the forward course, 阴男阳女 the backward one. gender is 1 for 男; parity is the
    ''' year branch index or that index Mod 2 (odd = yang year).
    ''' </summary>
    Private Function ForwardCourse(ByVal gender As Short, ByVal parity As Short) As Boolean
        Return (gender = 1) = (parity Mod 2 = 1)
    End Function

    ' ---------------------------------------------------------------- the rules

    ''' <summary>
    ''' 桃花 (咸池), from the year or day branch.
    ''' </summary>
    Public Function IsPeachBlossom(ByRef branch As String, ByRef target As String) As Boolean
        Return Hits(HarmonyStar(branch, 0), target)
    End Function

    ''' <summary>
    ''' 驿马, from the year or day branch.
    ''' </summary>
    Public Function IsTravelHorse(ByRef branch As String, ByRef target As String) As Boolean
        Return Hits(HarmonyStar(branch, 5), target)
    End Function

    Public Function IsGeneralStar(ByRef branch As String, ByRef target As String) As Boolean
        Return Hits(HarmonyStar(branch, 3), target)
    End Function

    Public Function IsCanopyStar(ByRef branch As String, ByRef target As String) As Boolean
        Return Hits(HarmonyStar(branch, 7), target)
    End Function

    ''' <summary>
    ''' 劫煞.
    ''' </summary>
    Public Function IsRobberyStar(ByRef branch As String, ByRef target As String) As Boolean
        Return Hits(HarmonyStar(branch, 8), target)
    End Function

    ''' <summary>
    ''' 亡神.
    ''' </summary>
    Public Function IsDeathSpirit(ByRef branch As String, ByRef target As String) As Boolean
        Return Hits(HarmonyStar(branch, 2), target)
    End Function

    ''' <summary>
    ''' 羊刃: the stem's 帝旺 branch (阳干 甲卯 丙戊午 庚酉 壬子, 阴干 乙寅 丁己巳 辛申 癸亥, as the
    ''' 穷通宝鉴 notes have 巳月己土临羊刃). Returns 1 or 0, as callers compare it with 1.
    ''' </summary>
    Public Function IsYangBlade(ByRef stem As String, ByRef branch As String) As Short
        If LifeStageCalculator.GetLifeStage2(stem, branch) = "帝" Then Return 1
        Return 0
    End Function

    ''' <summary>
    ''' 禄 (建禄, 临官): 甲寅 乙卯 丙戊巳 丁己午 庚申 辛酉 壬亥 癸子.
    ''' </summary>
    Public Function IsProsperityBranch(ByRef stem As String, ByRef branch As String) As Boolean
        Return LifeStageCalculator.GetLifeStage2(stem, branch) = "临"
    End Function

    ''' <summary>
    ''' 天乙贵人, from the day or year stem.
    ''' </summary>
    Public Function IsNoblemanBranch(ByRef stem As String, ByRef branch As String) As Boolean
        Return StemLooksOn(NobleTable, stem, branch)
    End Function

    Public Function IsWenChang(ByRef stem As String, ByRef branch As String) As Boolean
        Return StemLooksOn(WenChangTable, stem, branch)
    End Function

    ''' <summary>
    ''' 国印贵人.
    ''' </summary>
    Public Function IsNobleSeal(ByRef stem As String, ByRef branch As String) As Boolean
        Return StemLooksOn(NobleSealTable, stem, branch)
    End Function

    ''' <summary>
    ''' 学堂: the pillar sits on the day stem's 长生 and its 纳音 has the day stem's element (甲见己亥,
    ''' 丙见丙寅, 庚见辛巳 …). Called with a branch alone, only the 长生 is tested.
    ''' </summary>
    Public Function IsStudyHall(ByRef dayStem As String, ByRef stem As String, Optional ByRef branch As String = "") As Boolean
        If branch = "" Then Return LifeStageCalculator.GetLifeStage2(dayStem, stem) = "长"
        Return IsHall("长", dayStem, stem, branch)
    End Function

    ''' <summary>
    ''' 词馆: as 学堂 on the day stem's 临官 (甲见庚寅, 丙见乙巳, 庚见壬申 …).
    ''' </summary>
    Public Function IsAcademyHall(ByRef dayStem As String, ByRef stem As String, ByRef branch As String) As Boolean
        Return IsHall("临", dayStem, stem, branch)
    End Function

    Private Function IsHall(ByVal stage As String, ByVal dayStem As String, ByVal stem As String, ByVal branch As String) As Boolean
        Return LifeStageCalculator.GetLifeStage2(dayStem, branch) = stage And LifeStageCalculator.GetPillarElement(stem & branch) = LifeStageCalculator.GetStemElement(dayStem)
    End Function

    ''' <summary>
    ''' 天德, from the month branch, on a stem or a branch (寅月丁, 卯月申, 辰月壬 …).
    ''' </summary>
    Public Function IsHeavenlyVirtue(ByRef monthBranch As String, ByRef target As String) As Boolean
        Return MonthLooksOn(HeavenlyVirtueTable, monthBranch, target)
    End Function

    ''' <summary>
    ''' 月德, from the month branch: 寅午戌丙, 申子辰壬, 亥卯未甲, 巳酉丑庚.
    ''' </summary>
    Public Function IsMonthlyVirtue(ByRef monthBranch As String, ByRef target As String) As Boolean
        Return MonthLooksOn(MonthlyVirtueTable, monthBranch, target)
    End Function

    ''' <summary>
    ''' 天医: the branch before the month branch.
    ''' </summary>
    Public Function IsHeavenlyDoctor(ByRef monthBranch As String, ByRef target As String) As Boolean
        Return Hits(BranchAt(monthBranch, 11), target)
    End Function

    ''' <summary>
    ''' 孤辰: 亥子丑见寅, 寅卯辰见巳, 巳午未见申, 申酉戌见亥.
    ''' </summary>
    Public Function IsLonelyStar(ByRef branch As String, ByRef target As String) As Boolean
        Return Hits(LonelyBranch(branch), target)
    End Function

    ''' <summary>
    ''' 寡宿: four branches before 孤辰 (亥子丑见戌 …).
    ''' </summary>
    Public Function IsWidowStar(ByRef branch As String, ByRef target As String) As Boolean
        Return Hits(BranchAt(LonelyBranch(branch), 8), target)
    End Function

    Private Function LonelyBranch(ByVal branch As String) As String
        Dim index As Short = BaziChart.GetBranchIndex(branch)
        If index = 0 Then Return ""
        Return BaziChart.EarthlyBranches(3 + 3 * ((index Mod 12) \ 3))
    End Function

    ''' <summary>
    ''' 红鸾, from the year branch: 子卯, 丑寅, 寅丑, 卯子, 辰亥 … counting back.
    ''' </summary>
    Public Function IsRedLuan(ByRef branch As String, ByRef target As String) As Boolean
        Return Hits(RedLuanBranch(branch), target)
    End Function

    ''' <summary>
    ''' 天喜: the branch opposite 红鸾.
    ''' </summary>
    Public Function IsHeavenlyJoy(ByRef branch As String, ByRef target As String) As Boolean
        Return Hits(BranchAt(RedLuanBranch(branch), 6), target)
    End Function

    Private Function RedLuanBranch(ByVal branch As String) As String
        Dim index As Short = BaziChart.GetBranchIndex(branch)
        If index = 0 Then Return ""
        Return BranchAt("子", (16 - index) Mod 12)
    End Function

    ''' <summary>
    ''' 丧门, by the 岁前十二神 table in BaziChart.GetSpiritName.
    ''' </summary>
    Public Function IsFuneralDoor(ByRef branch As String, ByRef target As String) As Boolean
        Return BaziChart.GetSpiritName(branch, target) = "丧门"
    End Function

    ''' <summary>
    ''' 吊客, by the same table.
    ''' </summary>
    Public Function IsMourningGuest(ByRef branch As String, ByRef target As String) As Boolean
        Return BaziChart.GetSpiritName(branch, target) = "吊客"
    End Function

    ''' <summary>
    ''' 披麻: three branches before the year branch (子年见酉).
    ''' </summary>
    Public Function IsSackcloth(ByRef branch As String, ByRef target As String) As Boolean
        Return Hits(BranchAt(branch, 9), target)
    End Function

    ''' <summary>
    ''' The 官符 branch of a year branch, by BaziChart.GetSpiritName; "" for no branch.
    ''' </summary>
    Public Function GetGuanfuBranch(ByRef yearBranch As String) As String
        For index As Short = 1 To 12
            If BaziChart.GetSpiritName(yearBranch, BaziChart.EarthlyBranches(index)) = "官符" Then Return BaziChart.EarthlyBranches(index)
        Next
        Return ""
    End Function

    ''' <summary>
    ''' 勾煞: for 阳男阴女 the third branch after the year branch, for 阴男阳女 the third before.
    ''' </summary>
    Public Function IsGouSha(ByRef branch As String, ByRef target As String, ByRef gender As Short, ByRef parity As Short) As Boolean
        Return Hits(BranchAt(branch, If(ForwardCourse(gender, parity), 3, 9)), target)
    End Function

    ''' <summary>
    ''' 绞煞: the other side of 勾煞.
    ''' </summary>
    Public Function IsJiaoSha(ByRef branch As String, ByRef target As String, ByRef gender As Short, ByRef parity As Short) As Boolean
        Return Hits(BranchAt(branch, If(ForwardCourse(gender, parity), 9, 3)), target)
    End Function

    ''' <summary>
    ''' 大耗 (元辰): for 阳男阴女 the branch after the clash of the year branch, for 阴男阳女 the one
    ''' before it.
    ''' </summary>
    Public Function IsGreatConsumption(ByRef branch As String, ByRef target As String, ByRef gender As Short, ByRef parity As Short) As Boolean
        Return Hits(BranchAt(branch, If(ForwardCourse(gender, parity), 7, 5)), target)
    End Function

    ''' <summary>
    ''' Picks the wording of a 桃花 or 红鸾 year: 0 (the cautionary one) when that year's branch is
    ''' also 大耗, that is 咸池大耗; otherwise 1.
    ''' </summary>
    Public Function GetRomanceKind(ByRef branch As String, ByRef target As String, ByRef gender As Short, ByRef parity As Short) As Short
        If IsGreatConsumption(branch, target, gender, parity) Then Return 0
        Return 1
    End Function

    ''' <summary>
    ''' 天罗: 戌 and 亥 meet.
    ''' </summary>
    Public Function IsHeavenNet(ByRef branch As String, ByRef target As String) As Boolean
        Return (branch = "戌" And target = "亥") Or (branch = "亥" And target = "戌")
    End Function

    ''' <summary>
    ''' 地网: 辰 and 巳 meet.
    ''' </summary>
    Public Function IsEarthNet(ByRef branch As String, ByRef target As String) As Boolean
        Return (branch = "辰" And target = "巳") Or (branch = "巳" And target = "辰")
    End Function

    Public Function IsKuiGang(ByRef stem As String, ByRef branch As String) As Boolean
        Return PillarIn(KuiGangPillars, stem, branch)
    End Function

    ''' <summary>
    ''' 金神: 乙丑, 己巳 or 癸酉.
    ''' </summary>
    Public Function IsGoldenGod(ByRef stem As String, ByRef branch As String) As Boolean
        Return PillarIn(GoldenGodPillars, stem, branch)
    End Function

    ''' <summary>
    ''' 旬空: the two branches the pillar's ten-day week (旬) leaves out, e.g. 甲子 gives 戌亥.
    ''' </summary>
    Public Function GetXunKong(ByRef pillar As String) As String
        Dim stemIndex As Short = BaziChart.GetStemIndex(Mid(pillar, 1, 1))
        If stemIndex = 0 Or BaziChart.GetBranchIndex(Mid(pillar, 2, 1)) = 0 Then Return ""
        Return BranchAt(Mid(pillar, 2, 1), 11 - stemIndex) & BranchAt(Mid(pillar, 2, 1), 12 - stemIndex)
    End Function

    ''' <summary>
    ''' 空亡: the branch is one of the pillar's 旬空.
    ''' </summary>
    Public Function IsVoidBranch(ByRef pillar As String, ByRef branch As String) As Boolean
        Return Len(branch) = 1 And InStr(GetXunKong(pillar), branch) > 0
    End Function

    ''' <summary>
    ''' 四大空亡: the 甲子 and 甲午 weeks have no 水 纳音, the 甲寅 and 甲申 weeks no 金. "" for the others.
    ''' </summary>
    Public Function GetFourGreatVoid(ByRef pillar As String) As String
        Dim stemIndex As Short = BaziChart.GetStemIndex(Mid(pillar, 1, 1))
        If stemIndex = 0 Then Return ""
        Dim weekStart As String = BranchAt(Mid(pillar, 2, 1), 13 - stemIndex)
        If weekStart = "子" Or weekStart = "午" Then Return "甲" & weekStart & "旬无水"
        If weekStart = "寅" Or weekStart = "申" Then Return "甲" & weekStart & "旬无金"
        Return ""
    End Function

    ' ---------------------------------------------------------------- the chart

    Private Sub Mark(ByVal pillar As Short, ByVal name As String, ByVal found As Boolean)
        If found Then PillarStars(pillar, Array.IndexOf(StarNames, name)) = True
    End Sub

    ' The stars a stem looks up on a branch; the year and the day stem both do.
    Private Sub MarkStemStars(ByVal pillar As Short, ByVal reference As String, ByVal branch As String)
        Mark(pillar, "天乙贵人", IsNoblemanBranch(reference, branch))
        Mark(pillar, "太极贵人", StemLooksOn(TaijiTable, reference, branch))
        Mark(pillar, "文昌", IsWenChang(reference, branch))
        Mark(pillar, "国印", IsNobleSeal(reference, branch))
        Mark(pillar, "福星贵人", StemLooksOn(FortuneStarTable, reference, branch))
    End Sub

    ' The three-harmony stars a branch looks up; the year and the day branch both do.
    Private Sub MarkBranchStars(ByVal pillar As Short, ByVal reference As String, ByVal branch As String)
        Mark(pillar, "将星", IsGeneralStar(reference, branch))
        Mark(pillar, "华盖", IsCanopyStar(reference, branch))
        Mark(pillar, "驿马", IsTravelHorse(reference, branch))
        Mark(pillar, "桃花", IsPeachBlossom(reference, branch))
        Mark(pillar, "劫煞", IsRobberyStar(reference, branch))
        Mark(pillar, "亡神", IsDeathSpirit(reference, branch))
    End Sub

    ' Pillar 1..4 is one of the chart's own, whose branch is not looked up from itself; 0 is any other.
    Private Sub MarkYearStars(ByVal pillar As Short, ByVal stem As String, ByVal branch As String)
        Dim yearBranch As String = BaziChart.PillarNames(2)
        MarkStemStars(pillar, BaziChart.PillarNames(1), branch)
        If pillar = 1 Then Exit Sub
        MarkBranchStars(pillar, yearBranch, branch)
        Mark(pillar, "孤辰", IsLonelyStar(yearBranch, branch))
        Mark(pillar, "寡宿", IsWidowStar(yearBranch, branch))
        Mark(pillar, "红鸾", IsRedLuan(yearBranch, branch))
        Mark(pillar, "天喜", IsHeavenlyJoy(yearBranch, branch))
        Mark(pillar, "丧门", IsFuneralDoor(yearBranch, branch))
        Mark(pillar, "吊客", IsMourningGuest(yearBranch, branch))
        Mark(pillar, "披麻", IsSackcloth(yearBranch, branch))
        Dim gender As Short = BaziChart.GetGenderCode(BaziChart.Gender2)
        Dim parity As Short = BaziChart.GetBranchIndex(yearBranch)
        Mark(pillar, "勾煞", IsGouSha(yearBranch, branch, gender, parity))
        Mark(pillar, "绞煞", IsJiaoSha(yearBranch, branch, gender, parity))
        Mark(pillar, "空亡", IsVoidBranch(BaziChart.PillarNames(1) & yearBranch, branch))
    End Sub

    Private Sub MarkMonthStars(ByVal pillar As Short, ByVal stem As String, ByVal branch As String)
        Dim monthBranch As String = BaziChart.PillarNames(4)
        Mark(pillar, "天德", IsHeavenlyVirtue(monthBranch, stem) Or IsHeavenlyVirtue(monthBranch, branch))
        Mark(pillar, "月德", IsMonthlyVirtue(monthBranch, stem))
        Mark(pillar, "天医", IsHeavenlyDoctor(monthBranch, branch))
    End Sub

    Private Sub MarkDayStars(ByVal pillar As Short, ByVal stem As String, ByVal branch As String)
        Dim dayStem As String = BaziChart.PillarNames(5)
        MarkStemStars(pillar, dayStem, branch)
        Mark(pillar, "禄神", IsProsperityBranch(dayStem, branch))
        Mark(pillar, "羊刃", IsYangBlade(dayStem, branch) = 1)
        Mark(pillar, "金舆", StemLooksOn(GoldenCarriageTable, dayStem, branch))
        Mark(pillar, "学堂", IsStudyHall(dayStem, stem, branch))
        Mark(pillar, "词馆", IsAcademyHall(dayStem, stem, branch))
        Mark(pillar, "魁罡", IsKuiGang(stem, branch))
        ' 金神 counts on the day and hour pillars only.
        Mark(pillar, "金神", IsGoldenGod(stem, branch) And (pillar = 0 Or pillar >= 3))
        If pillar = 3 Then Exit Sub
        MarkBranchStars(pillar, BaziChart.PillarNames(6), branch)
        Mark(pillar, "空亡", IsVoidBranch(dayStem & BaziChart.PillarNames(6), branch))
    End Sub

    ''' <summary>
    ''' The stars marked on a pillar, joined with 、; "无" for none.
    ''' </summary>
    Private Function NamesOf(ByVal pillar As Short) As String
        Dim names As String = ""
        For index As Short = 1 To 31
            If PillarStars(pillar, index) Then names = names & If(names = "", "", "、") & StarNames(index)
        Next
        Return If(names = "", "无", names)
    End Function

    ''' <summary>
    ''' The stars any pillar outside the four (胎元, 命宫, a luck or a flowing-year pillar) carries in
    ''' this chart, "无" for none.
    ''' </summary>
    Private Function StarsOf(ByVal stem As String, ByVal branch As String) As String
        For index As Short = 0 To 31
            PillarStars(0, index) = False
        Next
        MarkYearStars(0, stem, branch)
        MarkMonthStars(0, stem, branch)
        MarkDayStars(0, stem, branch)
        Return NamesOf(0)
    End Function

    Private Function CountOf(ByVal name As String) As Short
        Dim count As Short = 0
        For pillar As Short = 1 To 4
            If PillarStars(pillar, Array.IndexOf(StarNames, name)) Then count = count + 1S
        Next
        Return count
    End Function

    Public Sub PrepareStars()
        Array.Clear(PillarStars, 0, PillarStars.Length)
        Array.Clear(VoidFlags, 0, VoidFlags.Length)
        Array.Clear(CanopyFlags, 0, CanopyFlags.Length)
        Array.Clear(ScholarFlags, 0, ScholarFlags.Length)
        Array.Clear(YearStarNotes, 0, YearStarNotes.Length)
        PeachBlossomCount = 0 : TravelHorseCount = 0 : YangBladeScore = 0 : ProsperityCount = 0
        NobleCount = 0 : VoidCount = 0 : CanopyCount = 0 : LiteraryScore = 0 : XueTangStar = 0
        CiGuanStar = 0 : GeneralStarCount = 0 : RobberyStarCount = 0 : DeathGodCount = 0
        LonelyStarCount = 0 : WidowStarCount = 0 : GouStarCount = 0 : JiaoStarCount = 0
        KuiGangCount = 0 : GoldenGodCount = 0 : GoldenCarriageCount = 0 : TaijiStarScore = 0
        LonelyPhoenixFlag = 0
        HeavenlyVirtueFlag = False : MonthlyVirtueFlag = False : RedLuanFlag = False
        HeavenlyJoyFlag = False : HasHeavenNet = False : HasEarthNet = False : TenEvilsDay = False
        YinYangErrorDay = False : FortuneStar = False : VirtueStar = False
        StarSummary = "" : StarNotes = "" : StarDetails = "" : FetalStars = "" : PalaceStars = ""
    End Sub

    Public Sub ApplyYearStars()
        For pillar As Short = 1 To 4
            MarkYearStars(pillar, BaziChart.PillarNames(2 * pillar - 1), BaziChart.PillarNames(2 * pillar))
        Next
    End Sub

    Public Sub ApplyMonthStars()
        For pillar As Short = 1 To 4
            MarkMonthStars(pillar, BaziChart.PillarNames(2 * pillar - 1), BaziChart.PillarNames(2 * pillar))
        Next
    End Sub

    ''' <summary>
    ''' Marks the day-pillar stars, then tallies the counts and flags and writes the texts.
    ''' </summary>
    Public Sub ApplyDayStars()
        For pillar As Short = 1 To 4
            MarkDayStars(pillar, BaziChart.PillarNames(2 * pillar - 1), BaziChart.PillarNames(2 * pillar))
        Next
        PeachBlossomCount = CountOf("桃花")
        TravelHorseCount = CountOf("驿马")
        YangBladeScore = CountOf("羊刃")
        ProsperityCount = CountOf("禄神")
        NobleCount = CountOf("天乙贵人")
        VoidCount = CountOf("空亡")
        CanopyCount = CountOf("华盖")
        LiteraryScore = CountOf("文昌")
        XueTangStar = CountOf("学堂")
        CiGuanStar = CountOf("词馆")
        GeneralStarCount = CountOf("将星")
        RobberyStarCount = CountOf("劫煞")
        DeathGodCount = CountOf("亡神")
        LonelyStarCount = CountOf("孤辰")
        WidowStarCount = CountOf("寡宿")
        GouStarCount = CountOf("勾煞")
        JiaoStarCount = CountOf("绞煞")
        KuiGangCount = CountOf("魁罡")
        GoldenGodCount = CountOf("金神")
        GoldenCarriageCount = CountOf("金舆")
        TaijiStarScore = CountOf("太极贵人")
        HeavenlyVirtueFlag = CountOf("天德") > 0
        MonthlyVirtueFlag = CountOf("月德") > 0
        VirtueStar = HeavenlyVirtueFlag Or MonthlyVirtueFlag
        FortuneStar = CountOf("福星贵人") > 0
        RedLuanFlag = CountOf("红鸾") > 0
        HeavenlyJoyFlag = CountOf("天喜") > 0
        For pillar As Short = 1 To 4
            VoidFlags(pillar) = PillarStars(pillar, Array.IndexOf(StarNames, "空亡"))
            CanopyFlags(pillar) = PillarStars(pillar, Array.IndexOf(StarNames, "华盖"))
            ScholarFlags(pillar) = PillarStars(pillar, Array.IndexOf(StarNames, "文昌"))
            For other As Short = pillar + 1S To 4
                If IsHeavenNet(BaziChart.PillarNames(2 * pillar), BaziChart.PillarNames(2 * other)) Then HasHeavenNet = True
                If IsEarthNet(BaziChart.PillarNames(2 * pillar), BaziChart.PillarNames(2 * other)) Then HasEarthNet = True
            Next
        Next
        TenEvilsDay = PillarIn(TenEvilsPillars, BaziChart.PillarNames(5), BaziChart.PillarNames(6))
        YinYangErrorDay = PillarIn(YinYangErrorPillars, BaziChart.PillarNames(5), BaziChart.PillarNames(6))
        If PillarIn(LonelyPhoenixPillars, BaziChart.PillarNames(5), BaziChart.PillarNames(6)) Then LonelyPhoenixFlag = 1

        StarSummary = "神煞" & vbCrLf & "年柱：" & NamesOf(1) & vbCrLf & "月柱：" & NamesOf(2) & vbCrLf & "日柱：" & NamesOf(3) & vbCrLf & "时柱：" & NamesOf(4)
        Dim common As String = ""
        For index As Short = 1 To 31
            If CountOf(StarNames(index)) > 0 Then common = common & If(common = "", "", "、") & StarNames(index) & CountOf(StarNames(index))
        Next
        If YinYangErrorDay Then common = common & If(common = "", "", "、") & "阴阳差错日"
        If TenEvilsDay Then common = common & If(common = "", "", "、") & "十恶大败日"
        If LonelyPhoenixFlag <> 0 Then common = common & If(common = "", "", "、") & "孤鸾日"
        If HasHeavenNet Then common = common & If(common = "", "", "、") & "天罗"
        If HasEarthNet Then common = common & If(common = "", "", "、") & "地网"
        StarNotes = "常用神煞：" & If(common = "", "无", common)
        StarDetails = "大运神煞："
        For index As Short = 0 To 7
            StarDetails = StarDetails & vbCrLf & BaziChart.LuckPillars(index) & "：" & StarsOf(Mid(BaziChart.LuckPillars(index), 1, 1), Mid(BaziChart.LuckPillars(index), 2, 1))
        Next
        FetalStars = StarsOf(BaziChart.FetalPillars(0), BaziChart.FetalPillars(1))
        PalaceStars = StarsOf(BaziChart.LifePalacePillars(0), BaziChart.LifePalacePillars(1))
        ' Offset 0 is the year pillar itself, as in FortuneReportBuilder.BuildFortuneReport3.
        For offset As Short = 0 To 99
            Dim stem As String = BaziChart.HeavenlyStems((BaziChart.GetStemIndex(BaziChart.PillarNames(1)) - 1 + offset) Mod 10 + 1)
            Dim names As String = StarsOf(stem, BranchAt(BaziChart.PillarNames(2), offset Mod 12))
            If names <> "无" Then YearStarNotes(offset) = "　　流年神煞：" & names & "。" & vbCrLf
        Next
    End Sub

    ''' <summary>
    ''' 流年神煞 for 84 years from the true-solar birth year, laid out like the year interaction
    ''' section that follows it.
    ''' </summary>
    Public Sub BuildExtraStarText()
        ExtraStarText = vbCrLf & vbCrLf & "流年神煞：" & vbCrLf
        For offset As Short = 0 To 83
            Dim pillar As String = LifeStageCalculator.GetGanzhiName(BaziChart.TrueSolarYear + offset)
            ExtraStarText = ExtraStarText & (BaziChart.TrueSolarYear + offset) & "(" & pillar & "): " & StarsOf(Mid(pillar, 1, 1), Mid(pillar, 2, 1)) & vbCrLf
        Next
    End Sub

    ''' <summary>
    ''' 马倒禄斜: the ages (虚岁, up to 60) whose flowing-year branch clashes the 驿马 of the year branch.
    ''' </summary>
    Public Sub ComputeHorseFallAges()
        Dim horse As String = HarmonyStar(BaziChart.PillarNames(2), 5)
        Dim slot As Short = 0
        For age As Short = 1 To 60
            If slot <= 4 And LifeStageCalculator.IsBranchClash(horse, BranchAt(BaziChart.PillarNames(2), age - 1S)) Then
                HorseFallAges(slot) = age
                slot = slot + 1S
            End If
        Next
    End Sub
End Module
