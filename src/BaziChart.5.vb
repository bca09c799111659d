' Turns a chart's computed state into text: it counts how often each of ten stems appears across
' the chart slots, pairs a stem and branch with fixed partners, names the general for a
' sixty-cycle pair, derives a kua number from gender and year, and describes a branch's hidden
' stems. BuildHiddenStemCounts reads shared module state (PillarNames, HeavenlyStems,
' LifeStageCalculator.PillarBranches) and overwrites HiddenStemCounts and HiddenStemSummary, so
' those inputs must be filled first. GetBirthTrigram calls CalculateKuaNumber with Gender2 and
' AlmanacNotes.BaseYear. The other lookups depend only on their arguments and yield empty text for
' input they do not match.
Partial Module BaziChart


    ''' <summary>
    ''' Rebuilds the summary from scratch on every call. It compares each of the ten stems against
    ''' sixteen slots: PillarNames entries 1, 3, 5 and 7, and the 4-by-3 grid of PillarBranches.
    ''' </summary>
    Public Sub BuildHiddenStemCounts()
        HiddenStemSummary = "八字天干藏干数量："
        ' HiddenStemCounts is shared state, so it must be zeroed here or counts from an earlier
        ' call would carry over.
        For index As Short = 1 To 10
            HiddenStemCounts(index) = 0
        Next
        ' Each slot equal to the stem adds one, so a stem can be counted more than once. For
        ' example, if PillarNames(1) and PillarBranches(2,0) both equal HeavenlyStems(3), then
        ' HiddenStemCounts(3) ends at 2.
        For index As Short = 1 To 10
            If PillarNames(1) = HeavenlyStems(index) Then
                HiddenStemCounts(index) += 1
            End If
            If PillarNames(3) = HeavenlyStems(index) Then
                HiddenStemCounts(index) += 1
            End If
            If PillarNames(5) = HeavenlyStems(index) Then
                HiddenStemCounts(index) += 1
            End If
            If PillarNames(7) = HeavenlyStems(index) Then
                HiddenStemCounts(index) += 1
            End If
            ' PillarBranches has rows 0 to 3 with three columns each, and every one of the twelve
            ' cells is checked.
            If LifeStageCalculator.PillarBranches(0, 0) = HeavenlyStems(index) Then
                HiddenStemCounts(index) += 1
            End If
            If LifeStageCalculator.PillarBranches(0, 1) = HeavenlyStems(index) Then
                HiddenStemCounts(index) += 1
            End If
            If LifeStageCalculator.PillarBranches(0, 2) = HeavenlyStems(index) Then
                HiddenStemCounts(index) += 1
            End If
            If LifeStageCalculator.PillarBranches(1, 0) = HeavenlyStems(index) Then
                HiddenStemCounts(index) += 1
            End If
            If LifeStageCalculator.PillarBranches(1, 1) = HeavenlyStems(index) Then
                HiddenStemCounts(index) += 1
            End If
            If LifeStageCalculator.PillarBranches(1, 2) = HeavenlyStems(index) Then
                HiddenStemCounts(index) += 1
            End If
            If LifeStageCalculator.PillarBranches(2, 0) = HeavenlyStems(index) Then
                HiddenStemCounts(index) += 1
            End If
            If LifeStageCalculator.PillarBranches(2, 1) = HeavenlyStems(index) Then
                HiddenStemCounts(index) += 1
            End If
            If LifeStageCalculator.PillarBranches(2, 2) = HeavenlyStems(index) Then
                HiddenStemCounts(index) += 1
            End If
            If LifeStageCalculator.PillarBranches(3, 0) = HeavenlyStems(index) Then
                HiddenStemCounts(index) += 1
            End If
            If LifeStageCalculator.PillarBranches(3, 1) = HeavenlyStems(index) Then
                HiddenStemCounts(index) += 1
            End If
            If LifeStageCalculator.PillarBranches(3, 2) = HeavenlyStems(index) Then
                HiddenStemCounts(index) += 1
            End If
        Next

        ' Only nonzero counts are appended, each as stem, colon, count and a full-width space, so
        ' the text ends with that space. If nothing matched, the summary is just the heading.
        For index As Short = 1 To 10
            If HiddenStemCounts(index) <> 0 Then
                HiddenStemSummary = HiddenStemSummary & HeavenlyStems(index) & ":" & HiddenStemCounts(index) & "　"
            End If
        Next

    End Sub

    ''' <summary>
    ''' Both tables are symmetric. The stem pairs (甲↔己, 乙↔庚, 丙↔辛, 丁↔壬, 戊↔癸) are five places apart in
    ''' stem order, and the branch pairs cover all twelve branches in six couples. For example,
    ''' ("甲", "子") returns "己丑". An unmatched argument contributes empty text, so ("X", "子") returns
    ''' just "丑".
    ''' </summary>
    Public Function GetStemBranchPartner(ByVal stem As String, ByVal branch As String) As String
        Dim stemPartner As String = ""
        Dim branchPartner As String = ""
        Dim result As String

        If stem = "甲" Then stemPartner = "己"
        If stem = "乙" Then stemPartner = "庚"
        If stem = "丙" Then stemPartner = "辛"
        If stem = "丁" Then stemPartner = "壬"
        If stem = "戊" Then stemPartner = "癸"
        If stem = "己" Then stemPartner = "甲"
        If stem = "庚" Then stemPartner = "乙"
        If stem = "辛" Then stemPartner = "丙"
        If stem = "壬" Then stemPartner = "丁"
        If stem = "癸" Then stemPartner = "戊"

        If branch = "子" Then branchPartner = "丑"
        If branch = "丑" Then branchPartner = "子"
        If branch = "寅" Then branchPartner = "亥"
        If branch = "卯" Then branchPartner = "戌"
        If branch = "辰" Then branchPartner = "酉"
        If branch = "巳" Then branchPartner = "申"
        If branch = "午" Then branchPartner = "未"
        If branch = "未" Then branchPartner = "午"
        If branch = "申" Then branchPartner = "巳"
        If branch = "酉" Then branchPartner = "辰"
        If branch = "戌" Then branchPartner = "卯"
        If branch = "亥" Then branchPartner = "寅"

        result = stemPartner & branchPartner
        Return result
    End Function

    ''' <summary>
    ''' Covers all sixty stem-branch pairs with distinct keys, so at most one line matches even
    ''' though every If is evaluated. Any other string, including a lone stem or branch, returns
    ''' empty text.
    ''' </summary>
    Public Function GetGeneralName(ByVal stemBranch As String) As String
        Dim generalName As String = ""
        If stemBranch = "甲子" Then generalName = "金办将军"
        If stemBranch = "乙丑" Then generalName = "陈材将军"
        If stemBranch = "丙寅" Then generalName = "耿章将军"
        If stemBranch = "丁卯" Then generalName = "沈兴将军"
        If stemBranch = "戊辰" Then generalName = "赵达将军"
        If stemBranch = "己巳" Then generalName = "郭灿将军"
        If stemBranch = "庚午" Then generalName = "王清将军"
        If stemBranch = "辛未" Then generalName = "李素将军"
        If stemBranch = "壬申" Then generalName = "刘旺将军"
        If stemBranch = "癸酉" Then generalName = "康志将军"
        If stemBranch = "甲戌" Then generalName = "施广将军"
        If stemBranch = "乙亥" Then generalName = "任保将军"
        If stemBranch = "丙子" Then generalName = "郭嘉将军"
        If stemBranch = "丁丑" Then generalName = "汪文将军"
        If stemBranch = "戊寅" Then generalName = "曾光将军"
        If stemBranch = "己卯" Then generalName = "龙仲将军"
        If stemBranch = "庚辰" Then generalName = "董德将军"
        If stemBranch = "辛巳" Then generalName = "郑但将军"
        If stemBranch = "壬午" Then generalName = "陆明将军"
        If stemBranch = "癸未" Then generalName = "魏仁将军"
        If stemBranch = "甲申" Then generalName = "方杰将军"
        If stemBranch = "乙酉" Then generalName = "蒋崇将军"
        If stemBranch = "丙戌" Then generalName = "白敏将军"
        If stemBranch = "丁亥" Then generalName = "封济将军"
        If stemBranch = "戊子" Then generalName = "邹镗将军"
        If stemBranch = "己丑" Then generalName = "潘佐将军"
        If stemBranch = "庚寅" Then generalName = "邬桓将军"
        If stemBranch = "辛卯" Then generalName = "范宁将军"
        If stemBranch = "壬辰" Then generalName = "彭泰将军"
        If stemBranch = "癸巳" Then generalName = "徐华将军"
        If stemBranch = "甲午" Then generalName = "章词将军"
        If stemBranch = "乙未" Then generalName = "杨仙将军"
        If stemBranch = "丙申" Then generalName = "管仲将军"
        If stemBranch = "丁酉" Then generalName = "唐杰将军"
        If stemBranch = "戊戌" Then generalName = "姜武将军"
        If stemBranch = "己亥" Then generalName = "谢焘将军"
        If stemBranch = "庚子" Then generalName = "虞起将军"
        If stemBranch = "辛丑" Then generalName = "杨信将军"
        If stemBranch = "壬寅" Then generalName = "贤谔将军"
        If stemBranch = "癸卯" Then generalName = "皮时将军"
        If stemBranch = "甲辰" Then generalName = "李诚将军"
        If stemBranch = "乙巳" Then generalName = "吴遂将军"
        If stemBranch = "丙午" Then generalName = "文哲将军"
        If stemBranch = "丁未" Then generalName = "缪丙将军"
        If stemBranch = "戊申" Then generalName = "徐浩将军"
        If stemBranch = "己酉" Then generalName = "程宝将军"
        If stemBranch = "庚戌" Then generalName = "倪秘将军"
        If stemBranch = "辛亥" Then generalName = "叶坚将军"
        If stemBranch = "壬子" Then generalName = "丘德将军"
        If stemBranch = "癸丑" Then generalName = "朱得将军"
        If stemBranch = "甲寅" Then generalName = "张朝将军"
        If stemBranch = "乙卯" Then generalName = "万清将军"
        If stemBranch = "丙辰" Then generalName = "辛亚将军"
        If stemBranch = "丁巳" Then generalName = "杨彦将军"
        If stemBranch = "戊午" Then generalName = "黎卿将军"
        If stemBranch = "己未" Then generalName = "傅党将军"
        If stemBranch = "庚申" Then generalName = "毛梓将军"
        If stemBranch = "辛酉" Then generalName = "石政将军"
        If stemBranch = "壬戌" Then generalName = "洪充将军"
        If stemBranch = "癸亥" Then generalName = "虞程将军"
        Return generalName
    End Function

    ''' <summary>
    ''' The ByRef arguments are only read. For men the start value is 2000 − year, and for women it
    ''' is year − 2000 + 6. The value is then wrapped into 1..9 by steps of 9. For example, a man
    ''' born in 1985 gets 15, reduced to 6. A woman born in 1985 gets −9, which becomes 0 and then
    ''' 9. Any gender other than 男 or 女 leaves the result at its default of 0.
    ''' </summary>
    Public Function CalculateKuaNumber(ByRef gender As String, ByRef year As Short) As Short
        Dim kuaNumber As Short
        If gender = "男" Then
            kuaNumber = 2000 - year
            While kuaNumber > 9
                kuaNumber -= 9
            End While
            While kuaNumber <= 0
                kuaNumber += 9
            End While
        End If
        If gender = "女" Then
            kuaNumber = year - 2000 + 6
            While kuaNumber > 9
                kuaNumber -= 9
            End While
            While kuaNumber <= 0
                kuaNumber += 9
            End While
        End If
        Return kuaNumber
    End Function

    ''' <summary>
    ''' Clears FengShuiInfo.YearlyGuaText as a side effect before computing, whatever the result
    ''' turns out to be.
    ''' </summary>
    Public Function GetBirthTrigram() As String
        FengShuiInfo.YearlyGuaText = ""
        Dim kuaNumber As Short = CalculateKuaNumber(Gender2, AlmanacNotes.BaseYear)
        If kuaNumber = 1 Then Return "生年命卦：坎一"
        If kuaNumber = 2 Then Return "生年命卦：坤二"
        If kuaNumber = 3 Then Return "生年命卦：震三"
        If kuaNumber = 4 Then Return "生年命卦：巽四"
        ' Kua 5 has no trigram of its own, so it is resolved by gender: women go to 艮 and men to
        ' 坤. It cannot fall through with another gender, because such a gender makes the kua 0.
        If kuaNumber = 5 Then
            If Gender2 = "女" Then Return "生年命卦：中宫寄艮"
            If Gender2 = "男" Then Return "生年命卦：中宫寄坤"
        End If
        If kuaNumber = 6 Then Return "生年命卦：乾六"
        If kuaNumber = 7 Then Return "生年命卦：兑七"
        If kuaNumber = 8 Then Return "生年命卦：艮八"
        If kuaNumber = 9 Then Return "生年命卦：离九"
        ' Reached only when the kua is 0, meaning Gender2 was neither 男 nor 女.
        Return ""
    End Function

    ''' <summary>
    ''' Each of the twelve texts divides a thirty-day span among the branch's stems. For example, 寅
    ''' gets 5 + 5 + 20, and 卯 gets 7 + 23. Any other input returns empty text.
    ''' </summary>
    Public Function GetHiddenStemDescription(ByVal branch As String) As String
        If branch = "寅" Then Return "人元用事：寅中有艮土用事五日，丙火长生五日，甲木二十日。"
        If branch = "卯" Then Return "人元用事：卯中有甲木用事七日，乙木二十三日。"
        If branch = "辰" Then Return "人元用事：辰中有乙木用事七日，壬水墓库五日，戊土一十八日。"
        If branch = "巳" Then Return "人元用事：巳中有戊土七日，庚金长生五日，丙火一十八日。"
        If branch = "午" Then Return "人元用事：午中丙火用事七日，丁火二十三日。"
        If branch = "未" Then Return "人元用事：未中有丁火用事七日，甲木墓库五日，己土一十八日。"
        If branch = "申" Then Return "人元用事：申中有坤土用事五日，壬水长生五日，庚金二十日。"
        If branch = "酉" Then Return "人元用事：酉中有庚金用事七日，辛金二十三日。"
        If branch = "戌" Then Return "人元用事：戌中有辛金用事七日，丙火墓库五日，戊土一十八日。"
        If branch = "亥" Then Return "人元用事：亥中有戊土五日，甲木长生五日，壬水用事二十日。"
        If branch = "子" Then Return "人元用事：子中有壬水用事七日，癸水二十三日。"
        If branch = "丑" Then Return "人元用事：丑中有癸水用事七日，庚金墓库五日，己土一十八日。"
        Return ""
    End Function

End Module
