Partial Module BaziChart

    ''' <summary>
    ''' The remark for the day stem's 禄 (临官) or 羊刃 standing in one pillar's branch, or "" when the
    ''' branch is neither. pillar is 年, 月, 日 or 时 and picks the classical name: 建禄 in the month,
    ''' 专禄 in the day, 归禄 in the hour.
    ''' </summary>
    Private Function GetLuBladeRemark(ByRef dayStem As String, ByRef branch As String, ByVal pillar As String) As String
        Dim luNames() As String = {"年支逢禄", "月令建禄", "日坐专禄", "时上归禄"}
        Dim bladeNames() As String = {"年支羊刃", "月令羊刃", "日坐羊刃", "时逢羊刃"}
        Dim slot As Integer = InStr("年月日时", pillar) - 1
        If StarRules.IsProsperityBranch(dayStem, branch) Then
            Return luNames(slot) & "：" & pillar & "支" & branch & "为日干" & dayStem & "之禄，身旺有根，衣禄有靠。"
        End If
        If StarRules.IsYangBlade(dayStem, branch) = 1 Then
            Return bladeNames(slot) & "：" & pillar & "支" & branch & "为日干" & dayStem & "之羊刃，刃旺性刚，喜官杀制伏。"
        End If
        Return ""
    End Function

    Public Function GetYearBranchRemark(ByRef dayStem As String, ByRef yearBranch As String) As String
        Return GetLuBladeRemark(dayStem, yearBranch, "年")
    End Function

    Public Function GetMonthBranchRemark(ByRef dayStem As String, ByRef monthBranch As String) As String
        Return GetLuBladeRemark(dayStem, monthBranch, "月")
    End Function

    ''' <summary>
    ''' The same remarks for the day and hour branches, each followed by a blank line as BuildChart
    ''' does for the year and month remarks.
    ''' </summary>
    Public Sub BuildExtraRemarks()
        ListTextB = ""
        If Len(GetLuBladeRemark(PillarNames(5), PillarNames(6), "日")) <> 0 Then ListTextB = ListTextB & GetLuBladeRemark(PillarNames(5), PillarNames(6), "日") & vbCrLf & vbCrLf
        If Len(GetLuBladeRemark(PillarNames(5), PillarNames(8), "时")) <> 0 Then ListTextB = ListTextB & GetLuBladeRemark(PillarNames(5), PillarNames(8), "时") & vbCrLf & vbCrLf
    End Sub

    ''' <summary>
    ''' 六冲 of the day branch (the spouse palace) with the year, month and hour branches. Stays ""
    ''' when none clashes, and BuildChart then prints nothing.
    ''' </summary>
    Public Sub BuildChongText(ByRef dayPillar As String)
        Dim dayBranch As String = Mid(dayPillar, 2, 1)
        Dim clashes As String = ""
        If LifeStageCalculator.IsBranchClash(dayBranch, PillarNames(2)) Then clashes = clashes & "年支" & PillarNames(2) & "、"
        If LifeStageCalculator.IsBranchClash(dayBranch, PillarNames(4)) Then clashes = clashes & "月支" & PillarNames(4) & "、"
        If LifeStageCalculator.IsBranchClash(dayBranch, PillarNames(8)) Then clashes = clashes & "时支" & PillarNames(8) & "、"
        ChongText = ""
        If Len(clashes) <> 0 Then ChongText = "六冲：日支" & dayBranch & "冲" & Mid(clashes, 1, Len(clashes) - 1) & "，日支为夫妻宫，逢冲主婚姻多变动。"
    End Sub

    ''' <summary>
    ''' 三煞 of the day branch's three-harmony group: 申子辰 in the south (巳午未), 寅午戌 in the north
    ''' (亥子丑), 巳酉丑 in the east (寅卯辰), 亥卯未 in the west (申酉戌).
    ''' </summary>
    Public Sub BuildShaText(ByRef dayPillar As String)
        Select Case Mid(dayPillar, 2, 1)
            Case "申", "子", "辰"
                ShaText = "三煞：申子辰日，煞在南方巳午未。"
            Case "寅", "午", "戌"
                ShaText = "三煞：寅午戌日，煞在北方亥子丑。"
            Case "巳", "酉", "丑"
                ShaText = "三煞：巳酉丑日，煞在东方寅卯辰。"
            Case "亥", "卯", "未"
                ShaText = "三煞：亥卯未日，煞在西方申酉戌。"
            Case Else
                ShaText = ""
        End Select
    End Sub

    ''' <summary>
    ''' The luck pillars and the flowing years of the 80 years from TrueSolarYear whose branch is in the
    ''' day pillar's 旬空.
    ''' </summary>
    Public Sub BuildXunKongText()
        Dim voidBranches As String = StarRules.GetXunKong(PillarNames(5) & PillarNames(6))
        Dim lucks As String = ""
        Dim years As String = ""
        For index As Short = 0 To 7
            If InStr(voidBranches, Mid(LuckPillars(index), 2, 1)) <> 0 Then lucks = lucks & LuckPillars(index) & "、"
        Next
        For year As Short = TrueSolarYear To TrueSolarYear + 79
            If InStr(voidBranches, Mid(LifeStageCalculator.GetGanzhiName(year), 2, 1)) <> 0 Then years = years & year & "、"
        Next
        If Len(lucks) = 0 Then lucks = "无、"
        If Len(years) = 0 Then years = "无、"
        XunKongText = "大运逢旬空（日空" & voidBranches & "）：" & Mid(lucks, 1, Len(lucks) - 1) & vbCrLf & "流年逢旬空（日空" & voidBranches & "）：" & Mid(years, 1, Len(years) - 1) & vbCrLf
    End Sub

    ''' <summary>
    ''' Sixty flowing years from TrueSolarYear, each with its stem-branch and the ten god of its stem to
    ''' the day stem, six to a line.
    ''' </summary>
    Public Sub BuildDetailedReading()
        Dim pillar As String
        TextG = "六十年流年干支：" & vbCrLf
        For offset As Short = 0 To 59
            pillar = LifeStageCalculator.GetGanzhiName(TrueSolarYear + offset)
            TextG = TextG & (TrueSolarYear + offset) & pillar & "(" & GetTenGodRelation(PillarNames(5), Mid(pillar, 1, 1)) & ")"
            If offset Mod 6 = 5 Then TextG = TextG & vbCrLf Else TextG = TextG & "　"
        Next
    End Sub

    ''' <summary>
    ''' The main stem (本气) hidden in a branch.
    ''' </summary>
    Private Function GetMainStem(ByVal branch As String) As String
        Return HiddenStems(GetBranchIndex(branch), 1)
    End Function

    ''' <summary>
    ''' 六亲 of a ten god for the chart's sex, after 渊海子平; a full-width blank for an unknown god.
    ''' </summary>
    Private Function GetRelativeName(ByVal tenGod As String) As String
        Dim maleNames() As String = {"兄弟", "姐妹", "孙子", "祖母", "妻子", "父亲", "女儿", "儿子", "母亲", "继母"}
        Dim femaleNames() As String = {"姐妹", "兄弟", "女儿", "儿子", "婆婆", "父亲", "丈夫", "偏夫", "母亲", "继母"}
        Dim slot As Integer = InStr("比劫食伤才财官杀印枭", tenGod)
        If slot = 0 Then Return "　　"
        If Gender2 = "女" Then Return femaleNames(slot - 1)
        Return maleNames(slot - 1)
    End Function

    ''' <summary>
    ''' Three aligned rows, four characters a column: the names, the ten god of each stem to the day
    ''' stem, and its relative.
    ''' </summary>
    Private Function BuildRelativeTable(ByVal names() As String, ByVal stems() As String) As String
        Dim nameRow As String = ""
        Dim godRow As String = ""
        Dim relativeRow As String = ""
        Dim tenGod As String
        For index As Integer = 0 To names.Length - 1
            tenGod = GetTenGodRelation(PillarNames(5), stems(index))
            nameRow = nameRow & "　" & names(index)
            godRow = godRow & "　" & tenGod
            relativeRow = relativeRow & GetRelativeName(tenGod)
            If index < names.Length - 1 Then
                nameRow = nameRow & "　　"
                godRow = godRow & "　　"
                relativeRow = relativeRow & "　　"
            End If
        Next
        Return nameRow & vbCrLf & godRow & vbCrLf & relativeRow
    End Function

    Public Function GetStemRelatives() As String
        Dim stems() As String = {"甲", "乙", "丙", "丁", "戊", "己", "庚", "辛", "壬", "癸"}
        Return BuildRelativeTable(stems, stems)
    End Function

    ''' <summary>
    ''' Each branch is read through its main stem.
    ''' </summary>
    Public Function GetBranchRelatives() As String
        Dim branches() As String = {"子", "丑", "寅", "卯", "辰", "巳", "午", "未", "申", "酉", "戌", "亥"}
        Dim stems(11) As String
        For index As Integer = 0 To 11
            stems(index) = GetMainStem(branches(index))
        Next
        Return BuildRelativeTable(branches, stems)
    End Function

    ''' <summary>
    ''' Drops the trailing 、 of a list built as "A、B、".
    ''' </summary>
    Private Function EndList(ByVal list As String) As String
        If Len(list) = 0 Then Return ""
        Return Mid(list, 1, Len(list) - 1)
    End Function

    ''' <summary>
    ''' 天德 and 月德 of the month branch on a stem or branch: the only stars a stem carries here.
    ''' </summary>
    Public Function GetVirtueStars(ByVal character As String) As String
        Dim stars As String = ""
        If StarRules.IsHeavenlyVirtue(PillarNames(4), character) Then stars = stars & "天德、"
        If StarRules.IsMonthlyVirtue(PillarNames(4), character) Then stars = stars & "月德、"
        Return EndList(stars)
    End Function

    ''' <summary>
    ''' The stars a branch carries in this chart, from the day stem (and the year stem for 天乙), the
    ''' year and day branches, the day pillar's 旬空 and the month branch.
    ''' </summary>
    Public Function GetBranchStars(ByVal branch As String) As String
        Dim stars As String = ""
        If StarRules.IsNoblemanBranch(PillarNames(5), branch) Or StarRules.IsNoblemanBranch(PillarNames(1), branch) Then stars = stars & "天乙贵人、"
        If StarRules.IsWenChang(PillarNames(5), branch) Then stars = stars & "文昌、"
        If StarRules.IsProsperityBranch(PillarNames(5), branch) Then stars = stars & "禄、"
        If StarRules.IsYangBlade(PillarNames(5), branch) = 1 Then stars = stars & "羊刃、"
        If StarRules.IsTravelHorse(PillarNames(2), branch) Or StarRules.IsTravelHorse(PillarNames(6), branch) Then stars = stars & "驿马、"
        If StarRules.IsPeachBlossom(PillarNames(2), branch) Or StarRules.IsPeachBlossom(PillarNames(6), branch) Then stars = stars & "桃花、"
        If StarRules.IsCanopyStar(PillarNames(2), branch) Or StarRules.IsCanopyStar(PillarNames(6), branch) Then stars = stars & "华盖、"
        If StarRules.IsVoidBranch(PillarNames(5) & PillarNames(6), branch) Then stars = stars & "空亡、"
        If Len(GetVirtueStars(branch)) <> 0 Then stars = stars & GetVirtueStars(branch) & "、"
        Return EndList(stars)
    End Function

    ''' <summary>
    ''' One line for every stem and branch that carries a star, for looking up a flowing year,
    ''' month or day.
    ''' </summary>
    Public Function GetGodTable() As String
        Dim table As String = ""
        For index As Short = 1 To 10
            If Len(GetVirtueStars(HeavenlyStems(index))) <> 0 Then table = table & HeavenlyStems(index) & "：" & GetVirtueStars(HeavenlyStems(index)) & vbCrLf
        Next
        For index As Short = 1 To 12
            If Len(GetBranchStars(EarthlyBranches(index))) <> 0 Then table = table & EarthlyBranches(index) & "：" & GetBranchStars(EarthlyBranches(index)) & vbCrLf
        Next
        Return table & vbCrLf
    End Function

    ''' <summary>
    ''' 九曜值年: the star of the 虚岁 reached in FlowingYear. Men count from 罗睺,
    ''' women from 计都, nine years to a round; "" when Gender2 is neither.
    ''' </summary>
    Public Function GetYearStarText() As String
        Dim maleStars() As String = {"罗睺星", "土星", "水星", "金星", "太阳星", "火星", "计都星", "太阴星", "木星"}
        Dim femaleStars() As String = {"计都星", "火星", "木星", "太阴星", "土星", "罗睺星", "太阳星", "金星", "水星"}
        Dim age As Integer = FlowingYear - LunarBirthYear + 1
        Dim slot As Integer = ((age - 1) Mod 9 + 9) Mod 9
        If Gender2 = "男" Then Return FlowingYear & "年虚岁" & age & "岁，" & maleStars(slot) & "值年。"
        If Gender2 = "女" Then Return FlowingYear & "年虚岁" & age & "岁，" & femaleStars(slot) & "值年。"
        Return ""
    End Function

    ''' <summary>
    ''' 五行用事 of the birth: the season's element, and 土 in the last eighteen days of 辰, 未, 戌 and
    ''' 丑. The days are counted from the month's 节, whose day in the solar month TrueSolarMonth is
    ''' JieDay; a month that began in the previous solar month counts from the same day
    ''' there, which puts a birth before this month's 节 among the last eighteen days either way.
    ''' </summary>
    Public Function GetElementInCharge() As String
        Dim daysIn As Integer
        Dim element As String = ""
        If PillarNames(4) = EarthlyBranches((TrueSolarMonth Mod 12) + 1) Then
            daysIn = TrueSolarDay - JieDay
        Else
            daysIn = TrueSolarDay + DaysInMonth(((TrueSolarMonth + 10) Mod 12) + 1) - JieDay
        End If
        Select Case PillarNames(4)
            Case "寅", "卯" : element = "木"
            Case "巳", "午" : element = "火"
            Case "申", "酉" : element = "金"
            Case "亥", "子" : element = "水"
            Case "辰" : element = IIf(daysIn < 12, "木", "土")
            Case "未" : element = IIf(daysIn < 12, "火", "土")
            Case "戌" : element = IIf(daysIn < 12, "金", "土")
            Case "丑" : element = IIf(daysIn < 12, "水", "土")
        End Select
        If Len(element) = 0 Then Return ""
        Return PillarNames(4) & "月" & element & "旺用事。"
    End Function

    ''' <summary>
    ''' The 命宫 branch's sign of the twelve palaces and its lord among the 七政.
    ''' </summary>
    Public Function GetLifePalaceText(ByRef palaceBranch As String) As String
        Dim signs() As String = {"", "宝瓶", "摩羯", "人马", "天蝎", "天秤", "双女", "狮子", "巨蟹", "双子", "金牛", "白羊", "双鱼"}
        Dim lords() As String = {"", "土星", "土星", "木星", "火星", "金星", "水星", "太阳", "太阴", "水星", "金星", "火星", "木星"}
        Dim index As Short = GetBranchIndex(palaceBranch)
        If index = 0 Then Return ""
        Return palaceBranch & "宫，" & signs(index) & "宫，命主" & lords(index) & "。"
    End Function

    ''' <summary>
    ''' The twelve palaces laid backwards through the branches from the 命宫, and the palace
    ''' FlowingYear's branch enters.
    ''' </summary>
    Public Sub BuildLifePalaceTrend()
        Dim palaces() As String = {"命宫", "财帛宫", "兄弟宫", "田宅宫", "男女宫", "奴仆宫", "妻妾宫", "疾厄宫", "迁移宫", "官禄宫", "福德宫", "相貌宫"}
        Dim palaceIndex As Short = GetBranchIndex(LifePalacePillars(1))
        Dim yearPillar As String = LifeStageCalculator.GetGanzhiName(FlowingYear)
        Dim branch As String
        Dim entered As String = ""
        TextC = ""
        For index As Short = 0 To 11
            branch = EarthlyBranches(((palaceIndex - 1 - index + 24) Mod 12) + 1)
            TextC = TextC & palaces(index) & branch
            If index < 11 Then TextC = TextC & "　"
            If branch = Mid(yearPillar, 2, 1) Then entered = palaces(index)
        Next
        TextC = TextC & vbCrLf & FlowingYear & "年" & yearPillar & "，流年太岁入" & entered & "。" & vbCrLf & vbCrLf
    End Sub

    ''' <summary>
    ''' 年月日时论命: the four pillars as root, sprout, flower and fruit, each with the ten gods of its
    ''' stem and main stem to the day stem.
    ''' </summary>
    Public Sub BuildSameTimeText()
        Dim labels() As String = {"年柱", "月柱", "日柱", "时柱"}
        Dim meanings() As String = {"为根，主祖上与一至十五岁", "为苗，主父母兄弟与十六至三十岁", "为花，主自身夫妻与三十一至四十五岁", "为果，主子女与四十六岁以后"}
        ListTextD = "年月日时论命：" & vbCrLf
        For index As Short = 0 To 3
            ListTextD = ListTextD & "　　" & labels(index) & PillarNames(2 * index + 1) & PillarNames(2 * index + 2) & meanings(index) & "，干为" & GetTenGodRelation(PillarNames(5), PillarNames(2 * index + 1)) & "，支为" & GetTenGodRelation(PillarNames(5), GetMainStem(PillarNames(2 * index + 2))) & "。" & vbCrLf
        Next
    End Sub

End Module
