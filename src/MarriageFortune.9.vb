' Builds the marriage section of the report in the shared Report3 string from the year stem and
' branch in BaziChart.PillarNames(1) and (2), the year pillar in FourPillarsChart.PillarGanZhi(1),
' Gender2 and AlmanacNotes.BaseYear, so those must be set before BuildMatchReport runs. It first
' collects stem and branch pairs that relate well to the year pillar, then keeps those within 19
' places of it on the sixty cycle, one direction for each gender. It then appends the match to
' avoid, the animal to avoid, a spouse direction and two verses. GetBranchNumber turns
' PillarNames(4) into the number that picks the direction.
Partial Module MarriageFortune
    Public Sub BuildMatchReport()
        ' matchStems and matchBranches are parallel: slot n holds the stem and branch of the nth
        ' pair found by the search below, and count is the next free slot.
        Dim matchStems(20), matchBranches(20), cycleName As String
        Dim count, index As Short
        Dim branchIndex As Short
        count = 0
        ' Report3 is reset here, so each call replaces the marriage text instead of adding to an
        ' earlier one.
        Report3 = ""
        Report3 += vbCrLf & "　　由年命看，您的最佳婚配是："
        ' Every slot is cleared so that slots the search leaves unfilled hold empty names when the
        ' gender loops later scan all 21 of them.
        For index = 0 To 20
            matchStems(index) = ""
            matchBranches(index) = ""
        Next index
        ' A stem and branch qualify together when three things hold. The stem must combine with
        ' the year stem or generate it in either direction, and the branch must form a
        ' six-combination or compound set with the year branch in either direction. Stem and
        ' branch must also share polarity.
        For index = 1 To 10
            For branchIndex = 1 To 12
                If (LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.HeavenlyStems(index)) Or LifeStageCalculator.IsStemGenerating(BaziChart.PillarNames(1), _
                    BaziChart.HeavenlyStems(index)) Or LifeStageCalculator.IsStemGenerating(BaziChart.HeavenlyStems(index), BaziChart.PillarNames(1))) And _
                   (LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(2), BaziChart.EarthlyBranches(branchIndex)) Or LifeStageCalculator.IsBranchCompoundSet(BaziChart.PillarNames(2), _
                    BaziChart.EarthlyBranches(branchIndex)) Or LifeStageCalculator.IsBranchCompoundSet(BaziChart.EarthlyBranches(branchIndex), BaziChart.PillarNames(2))) And _
                       LifeStageCalculator.GetStemPolarity(BaziChart.HeavenlyStems(index)) = LifeStageCalculator.GetBranchPolarity(BaziChart.EarthlyBranches(branchIndex)) Then
                    matchStems(count) = BaziChart.HeavenlyStems(index)
                    matchBranches(count) = BaziChart.EarthlyBranches(branchIndex)
                    count = count + 1
                End If
            Next branchIndex
        Next index
        ' Only "女" and "男" produce a best-match list, so any other Gender2 leaves the heading
        ' empty. For "女", a year pillar at cycle index 30 and a candidate at 22 differ by 8, which
        ' lies in 1 to 19, so the candidate is listed with BaseYear - 8.
        If BaziChart.Gender2 = "女" Then
            ' count is reused as the loop variable, so the tally from the search is dropped and
            ' all 21 slots are checked. The <> 0 test drops any slot whose name has cycle index 0,
            ' and a punishment or harm with the year branch drops a pair.
            For count = 0 To 20
                If (BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) - BaziChart.GetCycleIndex(matchStems(count) & matchBranches(count))) < 20 And _
                    (BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) - BaziChart.GetCycleIndex(matchStems(count) & matchBranches(count))) > 0 And _
                    BaziChart.GetCycleIndex(matchStems(count) & matchBranches(count)) <> 0 And _
                    Not LifeStageCalculator.IsBranchPunishment(BaziChart.PillarNames(2), matchBranches(count)) And _
                    Not LifeStageCalculator.IsBranchHarm(BaziChart.PillarNames(2), matchBranches(count)) Then
                    Report3 += matchStems(count)
                    Report3 += matchBranches(count)
                    ' & binds more loosely than + and -, so the year is worked out as a number
                    ' first and then put inside the parentheses.
                    Report3 += "(" & AlmanacNotes.BaseYear + _
                                BaziChart.GetCycleIndex(matchStems(count) & matchBranches(count)) - BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) & ")"
                    Report3 += "  "
                End If
                ' Handles candidates across the cycle wrap. With the year pillar at 5 and a
                ' candidate at 50, 65 - 50 = 15 is under 20, so the year shown is BaseYear - 60 +
                ' 45 = BaseYear - 15.
                If BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) <= 20 And _
                   (60 + BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1))) - BaziChart.GetCycleIndex(matchStems(count) & matchBranches(count)) < 20 And _
                    BaziChart.GetCycleIndex(matchStems(count) & matchBranches(count)) <> 0 And _
                    Not LifeStageCalculator.IsBranchPunishment(BaziChart.PillarNames(2), matchBranches(count)) And _
                    Not LifeStageCalculator.IsBranchHarm(BaziChart.PillarNames(2), matchBranches(count)) Then
                    Report3 += matchStems(count)
                    Report3 += matchBranches(count)
                    Report3 += "(" & AlmanacNotes.BaseYear - 60 + BaziChart.GetCycleIndex(matchStems(count) & matchBranches(count)) - _
                                BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) & ")"
                    Report3 += "  "
                End If
            Next count
        End If
        ' This mirrors the case above: the candidate's index must be 1 to 19 above the year
        ' pillar's, so the printed year is later than BaseYear.
        If BaziChart.Gender2 = "男" Then
            For count = 0 To 20
                If (BaziChart.GetCycleIndex(matchStems(count) & matchBranches(count)) - BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1))) < 20 And _
                (BaziChart.GetCycleIndex(matchStems(count) & matchBranches(count)) - BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1))) > 0 And _
                BaziChart.GetCycleIndex(matchStems(count) & matchBranches(count)) <> 0 And _
                    Not LifeStageCalculator.IsBranchPunishment(BaziChart.PillarNames(2), matchBranches(count)) And _
                    Not LifeStageCalculator.IsBranchHarm(BaziChart.PillarNames(2), matchBranches(count)) Then
                    Report3 += matchStems(count)
                    Report3 += matchBranches(count)
                    Report3 += "(" & AlmanacNotes.BaseYear + _
                                BaziChart.GetCycleIndex(matchStems(count) & matchBranches(count)) - BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) & ")"
                    Report3 += "  "
                End If
                ' Wrap case for men: a year pillar at 55 and a candidate at 10 give (60 - 55) + 10
                ' = 15, which is under 20, so the year shown is BaseYear + 60 + 10 - 55 = BaseYear
                ' + 15.
                If BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) > 40 And _
                (60 - BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1))) + BaziChart.GetCycleIndex(matchStems(count) & matchBranches(count)) < 20 And _
                BaziChart.GetCycleIndex(matchStems(count) & matchBranches(count)) <> 0 And _
                    Not LifeStageCalculator.IsBranchPunishment(BaziChart.PillarNames(2), matchBranches(count)) And _
                    Not LifeStageCalculator.IsBranchHarm(BaziChart.PillarNames(2), matchBranches(count)) Then
                    Report3 += matchStems(count)
                    Report3 += matchBranches(count)
                    Report3 += "(" & AlmanacNotes.BaseYear + 60 + _
                                BaziChart.GetCycleIndex(matchStems(count) & matchBranches(count)) - BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) & ")"
                    Report3 += "  "
                End If
            Next count
        End If
        ' The match to avoid lies six places along the sixty cycle, forward for men and backward
        ' for women, wrapped back into 1 to 60. For example, a man at index 57 gives 63, which is
        ' cut to 3.
        Report3 += vbCrLf & "　　由年命看，您极为不利的婚配是："
        If BaziChart.Gender2 = "男" Then
            index = BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) + 6
            If index > 60 Then index = index - 60
            cycleName = BaziChart.SixtyCycleNames(index)
            Report3 += cycleName
            Report3 += "(" & AlmanacNotes.BaseYear + 6 & ")"
        End If
        If BaziChart.Gender2 = "女" Then
            index = BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) - 6
            If index <= 0 Then index = index + 60
            cycleName = BaziChart.SixtyCycleNames(index)
            Report3 += cycleName
            Report3 += "(" & AlmanacNotes.BaseYear - 6 & ")"
        End If
        ' The animal pairs go both ways: 子 names 羊 and 未 names 鼠, and the same holds for 丑/午, 寅/巳,
        ' 卯/辰, 申/亥 and 酉/戌. A year branch outside these twelve adds nothing after 及属.
        Report3 += "  及属"
        If BaziChart.PillarNames(2) = "子" Then Report3 += "羊的。"
        If BaziChart.PillarNames(2) = "丑" Then Report3 += "马的。"
        If BaziChart.PillarNames(2) = "寅" Then Report3 += "蛇的。"
        If BaziChart.PillarNames(2) = "卯" Then Report3 += "龙的。"
        If BaziChart.PillarNames(2) = "辰" Then Report3 += "兔的。"
        If BaziChart.PillarNames(2) = "巳" Then Report3 += "虎的。"
        If BaziChart.PillarNames(2) = "午" Then Report3 += "牛的。"
        If BaziChart.PillarNames(2) = "未" Then Report3 += "鼠的。"
        If BaziChart.PillarNames(2) = "申" Then Report3 += "猪的。"
        If BaziChart.PillarNames(2) = "酉" Then Report3 += "狗的。"
        If BaziChart.PillarNames(2) = "戌" Then Report3 += "鸡的。"
        If BaziChart.PillarNames(2) = "亥" Then Report3 += "猴的。"
        Report3 += vbCrLf & "　　您的配偶所在的方向(以您原籍住址为中心点)："
        ' The result is 0 to 11, and index and index + 6 always print the same pair of opposite
        ' directions. For example, 午 gives 5, and with LunarBirthDay 3 the sum 8 gives 东北方对西南方.
        index = (GetBranchNumber(BaziChart.PillarNames(4)) + BaziChart.LunarBirthDay) Mod 12
        ' The four tests cover each value from 0 to 11 exactly once, so one direction phrase
        ' follows the heading.
        If index = 0 Or index = 6 Then Report3 += "北方对南方。"
        If index = 1 Or index = 2 Or index = 7 Or index = 8 Then Report3 += "东北方对西南方。"
        If index = 3 Or index = 9 Then Report3 += "东方对西方。"
        If index = 4 Or index = 5 Or index = 10 Or index = 11 Then Report3 += "东南方对西北方。"
        Report3 += vbCrLf & "　　有诗为证："
        ' Each branch gets two verses. The first is shared with its partner in 子丑, 寅亥, 卯戌, 辰酉, 巳申
        ' or 午未. The second uses the same pairs as the animal to avoid above. The full-width
        ' spaces line the second verse up under the first.
        If BaziChart.PillarNames(2) = "子" Then Report3 += _
            "黑鼠黄牛正相合，结交婚配岔不脱；儿女百年多长久，富贵荣华福禄多。" & vbCrLf & _
            "　　　　　　　羊鼠相交一旦休，婚姻匹配不能留；诸君若犯羊与鼠，夫妻不睦终有丢。"
        If BaziChart.PillarNames(2) = "丑" Then Report3 += _
            "黑鼠黄牛正相合，结交婚配岔不脱；儿女百年多长久，富贵荣华福禄多。" & vbCrLf & _
            "　　　　　　　只因白马怕青牛，十人遇着九个愁；结婚若犯青牛马，男女婚配不久留。"
        If BaziChart.PillarNames(2) = "寅" Then Report3 += _
            "白虎黑猪上等婚，男女相合好成亲；钱财丰富百事顺，人口兴旺有精神。" & vbCrLf & _
            "　　　　　　　虎蛇相配如刀锉，男女不合无着落；有儿有女也悲伤，纵是夫妻不快活。"
        If BaziChart.PillarNames(2) = "卯" Then Report3 += _
            "白兔黄狗古来有，结婚相好到白头；家中吉庆最富裕，金玉满堂乐悠悠。" & vbCrLf & _
            "　　　　　　　蛟龙遇兔泪水流，结婚不利皱眉头；男女双方犯争斗，苦如黄连日夜愁。"
        If BaziChart.PillarNames(2) = "辰" Then Report3 += _
            "黄龙黑鸡更相投，过门大发好事周；儿女满堂子孙广，福寿绵长永无休。" & vbCrLf & _
            "　　　　　　　蛟龙遇兔泪水流，结婚不利皱眉头；男女双方犯争斗，苦如黄连日夜愁。"
        If BaziChart.PillarNames(2) = "巳" Then Report3 += _
            "猴蛇相配满堂红，幸福美满最兴隆；升官发财家业旺，子孙三代不受穷。" & vbCrLf & _
            "　　　　　　　虎蛇相配如刀锉，男女不合无着落；有儿有女也悲伤，纵是夫妻不快活。"
        If BaziChart.PillarNames(2) = "午" Then Report3 += _
            "红马黄羊在福中，这类姻亲好相通；家中富豪人缘广，百年长寿无大凶。" & vbCrLf & _
            "　　　　　　　只因白马怕青牛，十人遇着九个愁；结婚若犯青牛马，男女婚配不久留。"
        If BaziChart.PillarNames(2) = "未" Then Report3 += _
            "红马黄羊在福中，这类姻亲好相通；家中富豪人缘广，百年长寿无大凶。" & vbCrLf & _
            "　　　　　　　羊鼠相交一旦休，婚姻匹配不能留；诸君若犯羊与鼠，夫妻不睦终有丢。"
        If BaziChart.PillarNames(2) = "申" Then Report3 += _
            "猴蛇相配满堂红，幸福美满最兴隆；升官发财家业旺，子孙三代不受穷。" & vbCrLf & _
            "　　　　　　　猪猴相配不到头，总有一个泪花流；同床异梦不长久，成亲不利一笔勾。"
        If BaziChart.PillarNames(2) = "酉" Then Report3 += _
            "黄龙黑鸡更相投，过门大发好事周；儿女满堂子孙广，福寿绵长永无休。" & vbCrLf & _
            "　　　　　　　金鸡玉犬两相配，结婚从来不如意；性格相争常生气，预测警告要禁忌。"
        If BaziChart.PillarNames(2) = "戌" Then Report3 += _
            "白兔黄狗古来有，结婚相好到白头；家中吉庆最富裕，金玉满堂乐悠悠。" & vbCrLf & _
            "　　　　　　　金鸡玉犬两相配，结婚从来不如意；性格相争常生气，预测警告要禁忌。"
        If BaziChart.PillarNames(2) = "亥" Then Report3 += _
            "白虎黑猪上等婚，男女相合好成亲；钱财丰富百事顺，人口兴旺有精神。" & vbCrLf & _
            "　　　　　　　猪猴相配不到头，总有一个泪花流；同床异梦不长久，成亲不利一笔勾。"

    End Sub
    ''' <summary>
    ''' Numbers the branches from 寅 = 1 through to 丑 = 12, and any other string gives 0. branch is
    ''' passed ByRef but is only read.
    ''' </summary>
    Public Function GetBranchNumber(ByRef branch As String) As Short
        If branch = "寅" Then
            GetBranchNumber = 1
        ElseIf branch = "卯" Then
            GetBranchNumber = 2
        ElseIf branch = "辰" Then
            GetBranchNumber = 3
        ElseIf branch = "巳" Then
            GetBranchNumber = 4
        ElseIf branch = "午" Then
            GetBranchNumber = 5
        ElseIf branch = "未" Then
            GetBranchNumber = 6
        ElseIf branch = "申" Then
            GetBranchNumber = 7
        ElseIf branch = "酉" Then
            GetBranchNumber = 8
        ElseIf branch = "戌" Then
            GetBranchNumber = 9
        ElseIf branch = "亥" Then
            GetBranchNumber = 10
        ElseIf branch = "子" Then
            GetBranchNumber = 11
        ElseIf branch = "丑" Then
            GetBranchNumber = 12
        Else
            GetBranchNumber = 0
        End If

    End Function
End Module
