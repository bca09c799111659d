' Two routines read chart data and write module-level results: one steps through four positions,
' each folded into 1 to 12, derived from the year branch, lunar birth month, lunar birth day and
' the pillar-8 branch, and sets SecondaryText from them; the other counts how many of pillars 1 to
' 4 are one of four fixed gan-zhi pairs.
Partial Module BaziRemarks
    '二十九、老人定位  ―――――――生父命宫：
    Public Sub AssessFateWarnings()
        ' Slot 0 is unused; slots 1 to 4 hold successive positions. If neither branch below runs,
        ' all stay 0, so the all-equal test still passes.
        Dim array As Short() = New Short(4) {}
        '1、生父定位：四柱排列口诀：男命顺推，女命逆排。
        '★「顺推」者，指年上起一局，顺行十二。「逆推」者，指年上起一局，逆行十二
        If LifeStageCalculator.GetBranchPolarity(BaziChart.PillarNames(2)) = "阳" And BaziChart.Gender2 = "男" Or LifeStageCalculator.GetBranchPolarity(BaziChart.PillarNames(2)) = "阴" And BaziChart.Gender2 = "女" Then
            '1、男命：顺推:取年柱的地支定格Ｘ、
            array(1) = CShort((11 + BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) - 1) Mod 12)   '年支的排盘顺序数  　((11+地支顺序-1) Mod 12)=A
            ' Mod yields 0 for a full cycle, shown as 12; e.g. branch index 2 gives (11+2-1) Mod
            ' 12 = 0, which becomes 12.
            If array(1) = 0 Then
                array(1) = 12
            End If
            ' The +12 keeps the difference positive; e.g. A=1, month 12 gives (1-12+1+12) Mod 12 =
            ' 2.
            array(2) = CShort(((array(1) - BaziChart.LunarBirthMonth) + 1 + 12) Mod 12)   '生日月支的排盘顺序数  (A-生月+1+12)Mod 12)=B
            If array(2) = 0 Then
                array(2) = 12
            End If
            array(3) = CShort(((array(2) + BaziChart.LunarBirthDay) - 1) Mod 12)    '生辰时支的排盘顺序数   (B+生时-1)Mod 12)=C
            If array(3) = 0 Then
                array(3) = 12
            End If
            array(4) = CShort(((array(3) - BaziChart.GetBranchIndex(BaziChart.PillarNames(8))) + 1 + 12) Mod 12)  '胎元的排盘顺序数　((C-胎元地支的数+1+12)Mod 12)=D
            If array(4) = 0 Then
                array(4) = 12
            End If
        End If
        If LifeStageCalculator.GetBranchPolarity(BaziChart.PillarNames(2)) = "阳" And BaziChart.Gender2 = "女" Or LifeStageCalculator.GetBranchPolarity(BaziChart.PillarNames(2)) = "阴" And BaziChart.Gender2 = "男" Then
            '2、女命：逆推:取年柱的地支定格Ｘ、
            array(1) = CShort(11 - BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) + 1)    '年支的排盘顺序数    11-(地支顺序-1)=A
            If array(1) = 0 Then
                array(1) = 12
            End If
            array(2) = CShort(((array(1) + BaziChart.LunarBirthMonth) - 1) Mod 12)   '生日月支的排盘顺序数   ((A+生月-1)Mod 12)=B
            If array(2) = 0 Then
                array(2) = 12
            End If
            ' The +60 keeps the difference positive for day values up to B+60.
            array(3) = CShort(((array(2) - BaziChart.LunarBirthDay) + 1 + 60) Mod 12)   '生辰时支的排盘顺序数   ((B-生时+1+60)Mod 12)=C
            If array(3) = 0 Then
                array(3) = 12
            End If
            array(4) = CShort(((array(3) + BaziChart.GetBranchIndex(BaziChart.PillarNames(8))) - 1) Mod 12)    '胎元的排盘顺序数 ((C+胎元地支的数-1)Mod 12)=D
            If array(4) = 0 Then
                array(4) = 12
            End If
        End If
        Dim num As Short = array(4)
        If array(1) = array(2) And array(2) = array(3) And array(3) = array(4) Then
            SecondaryText = "此命尽量不要从事风险大的工作，如井下工、驾驶员之类，否则大都会有灾祸发生。"
        End If
        ' Runs after the all-equal check, so positions 2, 5, 8 and 11 overwrite that text.
        Select Case num
            Case 2S, 5S, 8S, 11S
                SecondaryText = "此命犯金锁铁蛇关（" & BaziChart.EarthlyBranches(num) & "宫），防伤残夭折，小时多病难养，或有大疾，给父母带来不少麻烦。"
        End Select
    End Sub
    Public Sub CountSpecialPillars()
        ' Reset so repeated calls do not accumulate.
        SecondShortValue = 0
        For num As Short = 1S To 4S
            If FourPillarsChart.PillarGanZhi(num) = "甲午" Or FourPillarsChart.PillarGanZhi(num) = "甲申" Or FourPillarsChart.PillarGanZhi(num) = "辛未" Or FourPillarsChart.PillarGanZhi(num) = "辛卯" Then
                SecondShortValue = CShort(SecondShortValue + 1S)
            End If
        Next
    End Sub
End Module
