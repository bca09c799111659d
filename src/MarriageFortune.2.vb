' Produces a numbered spouse reading as Chinese text from chart data already stored in BaziChart,
' LifeStageCalculator, FourPillarsChart, StemBranchRules, PillarRelations and StarRules, and it
' computes or changes none of that data. BuildSpouseReading clears Report, then walks a fixed
' sequence of independent tests; each test that passes adds 1 to the shared NoteCount and appends
' a line carrying that number. Most tests require Gender2 to be "男", a run of per-label blocks
' repeats the ten-god cases for "女", and the closing tests cover either gender or the female
' chart. Output order is the order of the tests, and the finished text is left in Report.
Partial Module MarriageFortune

    ''' <summary>
    ''' Conditions use And/Or rather than AndAlso/OrElse, so every operand is evaluated even when
    ''' the gender test already fails. And binds tighter than Or, and that precedence is what groups
    ''' the mixed conditions into label-and-flag pairs. No test depends on another's outcome, so
    ''' several notes can describe the same chart feature.
    ''' </summary>
    Public Sub BuildSpouseReading()
        ' Only Report is cleared; NoteCount keeps its entry value, so if it is 3 on entry the
        ' first note appended here is numbered 4.
        Report = ""
        ' The two tests on BranchGodPresent(2) check True and then False, so a male chart gets one
        ' of these two opening notes.
        If BaziChart.Gender2 = "男" And LifeStageCalculator.BranchGodPresent(2) = True Then
            ' NoteCount is a Short (the 1S literal) and is incremented before the text is built,
            ' so the appended line carries the new number. Each line starts with two full-width
            ' spaces and ends with vbCrLf.
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、男命日支为喜用神，妻素质较好，能帮助自己。" & vbCrLf
        End If
        If BaziChart.Gender2 = "男" And LifeStageCalculator.BranchGodPresent(2) = False Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、男命日支为忌神，妻子素质赶不上本人，对自己帮助不多。" & vbCrLf
        End If

        ' PillarNames(5) goes through GetStemElement and PillarNames(6) through GetBranchElement.
        ' These four tests try overcoming and generating in both directions, each ordering on its
        ' own, so which notes appear rests only on what ElementOvercomes and ElementGenerates
        ' return.
        If BaziChart.Gender2 = "男" And LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), _
            LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6))) Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、日干克日支，较有大男子主义。" & vbCrLf
        End If
        If BaziChart.Gender2 = "男" And LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)), _
            LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5))) Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、日支克日干，妻为女性主义者。" & vbCrLf
        End If
        If BaziChart.Gender2 = "男" And LifeStageCalculator.ElementGenerates(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), _
            LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6))) Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、日干生日支，自己对家庭比较负责，较疼爱妻子。" & vbCrLf
        End If
        If BaziChart.Gender2 = "男" And LifeStageCalculator.ElementGenerates(LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)), _
            LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5))) Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、日支生日干，妻子较疼爱丈夫，帮助丈夫。" & vbCrLf
        End If
        ' Parsed as (label 才 And SpareFlag21) Or (label 财 And SpareFlag22), so each wealth label
        ' is paired with its own flag. This is the same pairing the per-label blocks below use.
        If BaziChart.Gender2 = "男" And (LifeStageCalculator.PillarStems(2, 1) = "才" And FourPillarsChart.SpareFlag21 = True Or LifeStageCalculator.PillarStems(2, 1) = "财" And FourPillarsChart.SpareFlag22 = True) Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、日支见财为喜用神，娶妻嫁妆丰厚。" & vbCrLf
        End If
        ' SpareFlag13 is the flag paired with the 官 label throughout this method.
        If BaziChart.Gender2 = "男" And LifeStageCalculator.PillarStems(2, 1) = "官" And FourPillarsChart.SpareFlag13 = True Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、日支见正官为喜用神，可娶富贵人家之女为妻，且妻忠厚。" & vbCrLf
        End If
        ' True when the label at PillarStems(1, 1) is 才 or 财 with Branch4And6Harmed set, or when
        ' the label at PillarStems(3, 1) is 才 or 财 with Branch6And8Harmed set. Each side pairs one
        ' column on either side of column 2 with its own relation flag.
        If BaziChart.Gender2 = "男" And ((LifeStageCalculator.PillarStems(1, 1) = "才" Or LifeStageCalculator.PillarStems(1, 1) = "财") _
            And PillarRelations.Branch4And6Harmed = True Or (LifeStageCalculator.PillarStems(3, 1) = "才" Or LifeStageCalculator.PillarStems(3, 1) = "财") _
            And PillarRelations.Branch6And8Harmed = True) Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、日支合财，妻家帮夫。" & vbCrLf
        End If
        ' SpareFlag17, the flag paired with the 比 label below, must be False. The two StarRules
        ' checks take the same PillarNames(5) and PillarNames(6) pair as the element tests above.
        If BaziChart.Gender2 = "男" And FourPillarsChart.SpareFlag17 = False And _
                (StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) Or _
                StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(6))) Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、日支见禄刃，不利妻子，或妻子脾气暴躁。要多忍让、顺从。" & vbCrLf
        End If
        ' Checks the branch at index 6 against the branches at indices 4 and 8; a clash with
        ' either one is enough.
        If BaziChart.Gender2 = "男" And (LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or _
            LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(8), BaziChart.PillarNames(6))) Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、日支逢冲破，妻缘不美，难得妻子家庭方面的社会关系上的支持。" & vbCrLf
        End If
        ' A male chart with 杀 here also reaches the 杀 block further down, so that label yields two
        ' numbered lines.
        If BaziChart.Gender2 = "男" And LifeStageCalculator.PillarStems(2, 1) = "杀" Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、日支逢七杀，凡事妻做主，或妻子脾气不好。" & vbCrLf
        End If
        ' The sum of ElementTally26 and ElementTally30 is the count this method's messages treat
        ' as wealth. For example, tallies of 2 and 1 give 3 and pass, while 1 and 1 give 2 and
        ' fail.
        If BaziChart.Gender2 = "男" And (StemBranchRules.SlotFlags(0) = True Or StemBranchRules.SlotFlags(1) = True) _
           And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 3 Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、日主强，财多，婚事易成，且易有女朋友。" & vbCrLf
        End If
        ' Needs at least one nonzero tally on each side: ElementTally27 or ElementTally29, and
        ' ElementTally26 or ElementTally30.
        If BaziChart.Gender2 = "男" And (StemBranchRules.ElementTally27 <> 0 Or StemBranchRules.ElementTally29 <> 0) And (StemBranchRules.ElementTally26 <> 0 Or StemBranchRules.ElementTally30 <> 0) Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、财神有生扶，妻子健康长寿。" & vbCrLf
        End If
        ' When ElementTally27 and ElementTally29 are both zero, their sum is 0 and passes the < 1
        ' test. ElementTally46 and ElementTally50 must each stay below 8, and the wealth pair must
        ' not both be zero.
        If BaziChart.Gender2 = "男" And StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29 < 1 And StemBranchRules.ElementTally46 < 8 _
            And StemBranchRules.ElementTally50 < 8 And (StemBranchRules.ElementTally26 <> 0 Or StemBranchRules.ElementTally30 <> 0) Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、财神弱，无生扶，妻子健康不佳。" & vbCrLf
        End If
        ' There are five alternatives, each an ElementPairFlags entry that is set while a specific
        ' SpareFlag is False: index 0 with 27, 1 with 23, 2 with 25, 3 with 24 and 4 with 26. At
        ' least one must hold, and ColumnLabels(0) or ColumnLabels(1) must be 才 or 财.
        If BaziChart.Gender2 = "男" And (PillarRelations.ElementPairFlags(0) = True And FourPillarsChart.SpareFlag27 = False Or PillarRelations.ElementPairFlags(1) = True _
              And FourPillarsChart.SpareFlag23 = False Or PillarRelations.ElementPairFlags(2) = True And FourPillarsChart.SpareFlag25 = False Or PillarRelations.ElementPairFlags(3) = True _
              And FourPillarsChart.SpareFlag24 = False Or PillarRelations.ElementPairFlags(4) = True And FourPillarsChart.SpareFlag26 = False) _
              And (LifeStageCalculator.ColumnLabels(0) = "才" Or LifeStageCalculator.ColumnLabels(0) = "财" Or LifeStageCalculator.ColumnLabels(1) = "才" Or LifeStageCalculator.ColumnLabels(1) = "财") Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、财被别干化合为忌神，易因妻惹祸。" & vbCrLf
        End If
        ' SpareFlag27 must be True, and the stem element at index 5 with the literal branch at
        ' index 6 must form one of four fixed pairs, each needing its own TwelveStageCounts entry
        ' at zero: 水 with 戌 and entry 5, 火 with 丑 and 8, 金 with 未 and 2, 土 with 辰 and 11. For
        ' example, a 水 stem over 戌 passes only when TwelveStageCounts(5) is 0.
        If FourPillarsChart.SpareFlag27 = True And BaziChart.Gender2 = "男" And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" _
         And BaziChart.PillarNames(6) = "戌" And FourPillarsChart.TwelveStageCounts(5) = 0 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And BaziChart.PillarNames(6) = "丑" _
          And FourPillarsChart.TwelveStageCounts(8) = 0 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And BaziChart.PillarNames(6) = "未" _
           And FourPillarsChart.TwelveStageCounts(2) = 0 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And BaziChart.PillarNames(6) = "辰" And FourPillarsChart.TwelveStageCounts(11) = 0) Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、日支为财库，且为喜用者，没有被他支冲破，可得妻家不动产。" & vbCrLf
        End If
        ' Applies only when both wealth tallies are zero. The element of the index-6 branch then
        ' picks which SpareFlag must be True (水→25, 火→26, 金→23, 土→27, 木→24), and any other element
        ' string matches nothing.
        If StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 0 And BaziChart.Gender2 = "男" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "水" _
         And FourPillarsChart.SpareFlag25 = True Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "火" And FourPillarsChart.SpareFlag26 = True Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "金" _
          And FourPillarsChart.SpareFlag23 = True Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "土" And FourPillarsChart.SpareFlag27 = True Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "木" _
           And FourPillarsChart.SpareFlag24 = True) Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、四柱不见财星，以日支论妻，且为喜用，可取贤惠之妻。" & vbCrLf
        End If
        ' Shares the zero-wealth precondition with the test above but checks BranchGodPresent(2)
        ' instead of a SpareFlag, so the two notes are decided separately and both can appear.
        If StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 0 And BaziChart.Gender2 = "男" And LifeStageCalculator.BranchGodPresent(2) = False Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、四柱不见财星，以日支论妻。日支为忌神，妻子不够贤惠。" & vbCrLf
        End If
        ' Up to the female section, each block tests one ten-god label at PillarStems(2, 1); the
        ' labels differ, so at most one block fires. The counter is bumped once, then the True and
        ' False tests on the block's flag pick one of its two texts.
        If BaziChart.Gender2 = "男" And LifeStageCalculator.PillarStems(2, 1) = "官" Then
            NoteCount += 1S
            If FourPillarsChart.SpareFlag13 = True Then
                Report &= "　　" & NoteCount & "、男命日支正官为喜时，妻子端庄大方，光明正直，客观公正，负责认真，思虑周详而处事明快。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag13 = False Then
                Report &= "　　" & NoteCount & "、男命日支正官为忌时，妻子猜忌多疑，器量较小，固执倔强，自以为是。" & vbCrLf
            End If
        End If
        If BaziChart.Gender2 = "男" And LifeStageCalculator.PillarStems(2, 1) = "杀" Then
            NoteCount += 1S
            If FourPillarsChart.SpareFlag14 = True Then
                Report &= "　　" & NoteCount & "、男命日支七杀为喜时，妻子积极有魄力，负责认真，严厉果决，有正义感及侠义心肠，主观强而公正无私。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag14 = False Then
                Report &= "　　" & NoteCount & "、男命日支七杀为忌时，妻子固执执着，优柔寡断而倔强好胜，阻滞拘泥而偏颇多疑，给人不易亲近感。" & vbCrLf
            End If
        End If
        If BaziChart.Gender2 = "男" And LifeStageCalculator.PillarStems(2, 1) = "印" Then
            NoteCount += 1S
            If FourPillarsChart.SpareFlag15 = True Then
                Report &= "　　" & NoteCount & "、男命日支正印为喜时，妻子贤淑端庄，恭良仁慈，乐观开朗，忠厚稳重而和蔼可亲，有耐性和度量。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag15 = False Then
                Report &= "　　" & NoteCount & "、男命日支正印为忌时，妻子外表温和而内心烦躁，消极迟滞而不开朗，缺乏耐性与恒心，心无毒亦为善良。" & vbCrLf
            End If
        End If
        If BaziChart.Gender2 = "男" And LifeStageCalculator.PillarStems(2, 1) = "枭" Then
            NoteCount += 1S
            If FourPillarsChart.SpareFlag16 = True Then
                Report &= "　　" & NoteCount & "、男命日支偏印为喜时，妻子精明能干，沉稳内向，智力优秀。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag16 = False Then
                Report &= "　　" & NoteCount & "、男命日支偏印为忌时，妻子轻浮草率，焦躁烦闷，嫉妒多疑。" & vbCrLf
            End If
        End If
        If BaziChart.Gender2 = "男" And LifeStageCalculator.PillarStems(2, 1) = "劫" Then
            ' 劫 pairs with SpareFlag18 and 比 with SpareFlag17, so flag numbers do not follow block
            ' order; likewise, 食 uses 19 and 伤 uses 20.
            NoteCount += 1S
            If FourPillarsChart.SpareFlag18 = True Then
                Report &= "　　" & NoteCount & "、男命日支劫财为喜时，妻子积极进取，果决果断，意志坚强敏捷有效率，热心热诚。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag18 = False Then
                Report &= "　　" & NoteCount & "、男命日支劫财为忌时，妻子冲动莽撞，短视浅见，急功好利，有勇无谋。" & vbCrLf
            End If
        End If
        If BaziChart.Gender2 = "男" And LifeStageCalculator.PillarStems(2, 1) = "比" Then
            NoteCount += 1S
            If FourPillarsChart.SpareFlag17 = True Then
                Report &= "　　" & NoteCount & "、男命日支比肩为喜时，妻子刚毅稳健，积极进取，任劳任怨，踏实有恒心。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag17 = False Then
                Report &= "　　" & NoteCount & "、男命日支比肩为忌时，妻子草率马虎，消极被动，意志不坚，进取不力，短视浅虑，自以为是。" & vbCrLf
            End If
        End If
        If BaziChart.Gender2 = "男" And LifeStageCalculator.PillarStems(2, 1) = "伤" Then
            NoteCount += 1S
            If FourPillarsChart.SpareFlag20 = True Then
                Report &= "　　" & NoteCount & "、男命日支伤官为喜时，妻子多才多艺，贤惠机灵，深谋远虑，坚忍不拔，荣誉心强，喜受人肯定和赞赏。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag20 = False Then
                Report &= "　　" & NoteCount & "、男命日支伤官为忌时，妻子貌美或才高，性格倔强固执，好胜执着，叛逆偏激，虚伪虚荣，我行我素。" & vbCrLf
            End If
        End If
        If BaziChart.Gender2 = "男" And LifeStageCalculator.PillarStems(2, 1) = "食" Then
            NoteCount += 1S
            If FourPillarsChart.SpareFlag19 = True Then
                Report &= "　　" & NoteCount & "、男命日支食神为喜时，妻子温和稳重，恭敬善良，和蔼可亲，善解人意，多才多艺，心宽体胖。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag19 = False Then
                Report &= "　　" & NoteCount & "、男命日支食神为忌时，妻子叛逆善变，虚伪浮华，淡漠疏冷，消沉消极。" & vbCrLf
            End If
        End If
        If BaziChart.Gender2 = "男" And LifeStageCalculator.PillarStems(2, 1) = "才" Then
            NoteCount += 1S
            If FourPillarsChart.SpareFlag21 = True Then
                Report &= "　　" & NoteCount & "、男命日支正财为喜时，妻子忠厚踏实，勤俭持家，安分守己，乐观开朗，亲切稳重。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag21 = False Then
                Report &= "　　" & NoteCount & "、男命日支正财为忌时，妻子消费推崇时尚；言语有消极颓废之时，个别行为有吝啬小气之处；空思梦想，有点贪图享受，专业上不求上进，事情多。" & vbCrLf
            End If
        End If
        If BaziChart.Gender2 = "男" And LifeStageCalculator.PillarStems(2, 1) = "财" Then
            NoteCount += 1S
            If FourPillarsChart.SpareFlag22 = True Then
                Report &= "　　" & NoteCount & "、男命日支偏财为喜时，妻子聪明机灵，敏捷效率，坦直随和，热诚慷慨，多情多义。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag22 = False Then
                Report &= "　　" & NoteCount & "、男命日支偏财为忌时，妻子奢侈浪费，马虎随便，漫不经心，无责任心。有时有拈轻怕重的倾向。" & vbCrLf
            End If
        End If

        ' For the female chart, the same ten labels are tested with the same label-to-flag pairing
        ' as the male blocks, but the texts describe the husband.
        If BaziChart.Gender2 = "女" And LifeStageCalculator.PillarStems(2, 1) = "官" Then
            NoteCount += 1S
            If FourPillarsChart.SpareFlag13 = True Then
                Report &= "　　" & NoteCount & "、女命日支正官为喜时，丈夫相貌堂堂，光明磊落，公正无私奉公守法，认真负责，思虑周详，果断果决。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag13 = False Then
                Report &= "　　" & NoteCount & "、女命日支正官为忌时，丈夫墨守陈规，优柔寡断，拘谨耿介，猜忌多疑，劳苦、挂碍多而多忧少乐趣。" & vbCrLf
            End If
        End If
        If BaziChart.Gender2 = "女" And LifeStageCalculator.PillarStems(2, 1) = "杀" Then
            NoteCount += 1S
            If FourPillarsChart.SpareFlag14 = True Then
                Report &= "　　" & NoteCount & "、女命日支七杀为喜时，丈夫严而有威，刚毅刚强，豪侠仗义，积极有魄力，认真负责。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag14 = False Then
                Report &= "　　" & NoteCount & "、女命日支七杀为忌时，丈夫外强中干，固执倔强，偏颇多疑，拘泥阻滞。" & vbCrLf
            End If
        End If
        If BaziChart.Gender2 = "女" And LifeStageCalculator.PillarStems(2, 1) = "印" Then
            NoteCount += 1S
            If FourPillarsChart.SpareFlag15 = True Then
                Report &= "　　" & NoteCount & "、女命日支正印为喜时，丈夫端庄厚重，仁慈善良，恭敬温和，忠厚稳重，和蔼可亲，乐观开朗，胸襟开阔。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag15 = False Then
                Report &= "　　" & NoteCount & "、女命日支正印为忌时，丈夫心浮气躁，意志不坚，虎头蛇尾，自暴自弃。" & vbCrLf
            End If
        End If
        If BaziChart.Gender2 = "女" And LifeStageCalculator.PillarStems(2, 1) = "枭" Then
            NoteCount += 1S
            If FourPillarsChart.SpareFlag16 = True Then
                Report &= "　　" & NoteCount & "、女命日支偏印为喜时，丈夫睿智精明，内敛沉稳，喜钻研。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag16 = False Then
                Report &= "　　" & NoteCount & "、女命日支偏印为忌时，夫妻不和睦，丈夫孤僻自私，须行喜用之运，夫妻感情方可改善。" & vbCrLf
            End If
        End If
        If BaziChart.Gender2 = "女" And LifeStageCalculator.PillarStems(2, 1) = "劫" Then
            NoteCount += 1S
            If FourPillarsChart.SpareFlag18 = True Then
                Report &= "　　" & NoteCount & "、女命日支劫财为喜时，丈夫勇猛精进，积极进取，敏捷效率，意志坚强，魄力十足精力充沛。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag18 = False Then
                Report &= "　　" & NoteCount & "、女命日支劫财为忌时，丈夫冲动莽进，有勇无谋，多劳无功，思虑欠周，成事不足，急功近利。" & vbCrLf
            End If
        End If
        If BaziChart.Gender2 = "女" And LifeStageCalculator.PillarStems(2, 1) = "比" Then
            NoteCount += 1S
            If FourPillarsChart.SpareFlag17 = True Then
                Report &= "　　" & NoteCount & "、女命日支比肩为喜时，丈夫刚毅稳健，积极进取，任劳任怨，恒心毅力，脚踏实地。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag17 = False Then
                Report &= "　　" & NoteCount & "、女命日支比肩为忌时，丈夫消极被动，草率马虎，意志薄弱，短视浅虑，我行我素。" & vbCrLf
            End If
        End If
        If BaziChart.Gender2 = "女" And LifeStageCalculator.PillarStems(2, 1) = "伤" Then
            NoteCount += 1S
            If FourPillarsChart.SpareFlag20 = True Then
                Report &= "　　" & NoteCount & "、女命日支伤官为喜时，丈夫才气横溢，英明睿智，荣誉心强，坚韧不屈，自视颇高。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag20 = False Then
                Report &= "　　" & NoteCount & "、女命日支伤官为忌时，丈夫叛逆多变，虚荣浮华，但有时也固执倔强，偏激执拗，独断专行。易晚婚也适宜晚婚。" & vbCrLf
            End If
        End If
        If BaziChart.Gender2 = "女" And LifeStageCalculator.PillarStems(2, 1) = "食" Then
            NoteCount += 1S
            If FourPillarsChart.SpareFlag19 = True Then
                Report &= "　　" & NoteCount & "、女命日支食神为喜时，丈夫温和善良，恭敬斯文，忠厚笃实，多才多艺，心宽体胖，平易近人。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag19 = False Then
                Report &= "　　" & NoteCount & "、女命日支食神为忌时，丈夫淡漠疏冷，偏执叛逆，虚假不实，多疑善变，倔强固执。" & vbCrLf
            End If
        End If
        If BaziChart.Gender2 = "女" And LifeStageCalculator.PillarStems(2, 1) = "才" Then
            NoteCount += 1S
            If FourPillarsChart.SpareFlag21 = True Then
                Report &= "　　" & NoteCount & "、女命日支正财为喜时，丈夫忠厚踏实，勤勉亲切，稳重大方，安分守己，乐观开朗。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag21 = False Then
                Report &= "　　" & NoteCount & "、女命日支正财为忌时，丈夫的事业发展到一定阶段后，有欠缺奋斗和坐享其成的倾向，空思梦想，吝啬小气，消极颓废，不求上进。" & vbCrLf
            End If
        End If
        If BaziChart.Gender2 = "女" And LifeStageCalculator.PillarStems(2, 1) = "财" Then
            NoteCount += 1S
            If FourPillarsChart.SpareFlag22 = True Then
                Report &= "　　" & NoteCount & "、女命日支偏财为喜时，丈夫聪明机巧，机灵敏捷，慷慨多情，坦诚率直。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag22 = False Then
                Report &= "　　" & NoteCount & "、女命日支偏财为忌时，丈夫放荡随便，得过且过，奢侈浪费，漫不经心，不负责任。" & vbCrLf
            End If
        End If

        ' Requires BranchTenGodFlags(2, 5) and (2, 6) both False, SpareFlag21 or SpareFlag22 True,
        ' and nonzero sums for both the wealth pair and ElementTally27 plus ElementTally29.
        If BaziChart.Gender2 = "男" And FourPillarsChart.BranchTenGodFlags(2, 5) = False And FourPillarsChart.BranchTenGodFlags(2, 6) = False _
        And (FourPillarsChart.SpareFlag21 = True Or FourPillarsChart.SpareFlag22 = True) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 <> 0 _
            And StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 <> 0 Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、财星不在日支，而以财为喜用，且食伤助财，则妻美而贤淑。" & vbCrLf
        End If

        ' Needs BranchGodPresent(2) True plus either Branch4And6Combined or Branch6And8Combined.
        ' These are separate properties from the Harmed flags tested earlier.
        If BaziChart.Gender2 = "男" And LifeStageCalculator.BranchGodPresent(2) = True And (PillarRelations.Branch4And6Combined = True Or PillarRelations.Branch6And8Combined = True) Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、妻宫为喜用神但遭冲，妻贤美但难以白头偕老。" & vbCrLf
        End If

        ' Requires a TenGodInStems hit at index 5 or 6, SpareFlag15 (the 印 flag) True, and another
        ' hit at index 7 or 8.
        If BaziChart.Gender2 = "男" And (FourPillarsChart.TenGodInStems(5) = True Or FourPillarsChart.TenGodInStems(6) = True) And FourPillarsChart.SpareFlag15 = True _
                And (FourPillarsChart.TenGodInStems(7) = True Or FourPillarsChart.TenGodInStems(8) = True) Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、印为喜用，而被财克，因妻致祸。" & vbCrLf
        End If
        ' Compares the whole two-character text of PillarGanZhi(3) with two literals, so only an
        ' exact string match passes.
        If BaziChart.Gender2 = "男" And (FourPillarsChart.PillarGanZhi(3) = "癸巳" Or FourPillarsChart.PillarGanZhi(3) = "丁亥") Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、癸巳日或丁亥日生，妻子健康不良。" & vbCrLf
        End If

        ' Neither this block nor the next tests gender, so either chart gets these notes. They
        ' follow the per-label note for the same 食 or 伤 label, each with its own number.
        If LifeStageCalculator.PillarStems(2, 1) = "食" Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、日支为食神，配偶大都身材丰满。" & vbCrLf
        End If
        If LifeStageCalculator.PillarStems(2, 1) = "伤" Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、日支为伤官，配偶大都英俊潇洒。" & vbCrLf
        End If
        ' A female chart with 财 at PillarStems(2, 1) gets this note on top of the one from the
        ' female 财 block, so two numbers describe the same label.
        If BaziChart.Gender2 = "女" And LifeStageCalculator.PillarStems(2, 1) = "财" Then
            NoteCount += 1S
            Report &= "　　" & NoteCount & "、日支为偏财，大都喜欢英俊潇洒、多才多艺之男性。" & vbCrLf
        End If

    End Sub

End Module
