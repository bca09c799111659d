' Builds the marriage section of a chart reading by testing a long, fixed list of independent
' rules against module-level chart state: pillar stems and branches in PillarNames, ten-god counts
' and per-pillar flags, element tallies, weights, and branch clash, combination and harm flags,
' all of which must be filled in before the call. Each rule that matches increments the shared
' NoteCount and appends one numbered, indented note, almost always to SectionFour, which is
' cleared on entry; three rules append to Report instead. NoteCount itself is not reset here, so
' numbering carries on from whatever value it held before. Most rules need Gender2 = "女", one
' block needs "男", and a few have no gender test. Rules are not exclusive, so one chart can yield
' many notes, and because And and Or do not short-circuit, every helper named in a condition is
' called even when an earlier operand is already False.
Partial Module MarriageFortune

    ''' <summary>
    ''' PillarNames is used from 1 to 8 as stem/branch pairs: 1–2 year, 3–4 month, 5–6 day, 7–8
    ''' hour, as the rule texts naming the year, day and hour bear out. The first index of
    ''' StemTenGodFlags runs 0–2 over the year, month and hour stems, and the first index of
    ''' BranchTenGodFlags runs 0–3 over the year, month, day and hour branches, matching the pillar
    ''' each flag is paired with in the tests below.
    ''' </summary>
    Public Sub BuildSpouseAnalysis()                 '婚姻分析
        '//////////////////////////
        Dim femaleFlag As Short
        '//////////////////////////
        SectionFour = ""
        ' Both counts only have to be nonzero, so any positive or negative value passes. The
        ' gender test is a plain string comparison, so a Gender2 holding anything other than
        ' exactly "女" or "男" skips every gendered rule.
        If Gender2 = "女" And RobberyStarCount <> 0 And PeachBlossomCount <> 0 Then   '女性  桃花劫煞
            ' NoteCount is incremented before the text is built, so when it enters at 0 the first
            ' note reads 1. Every numbered note that follows uses this same increment-then-append
            ' pattern.
            NoteCount += 1
            ' The two full-width spaces indent the note. The trailing & "" adds nothing, so each
            ' note ends with exactly one vbCrLf.
            SectionFour += "　　" + CStr(NoteCount) + "、桃花劫煞，女性这种组合不太好，生活中可能较随便，容易放纵自己，因此要加强修养，多加约束。" & vbCrLf & ""
        End If
        ' Assigning a Boolean to a Short stores True as -1 and False as 0. In the next test, the
        ' bitwise And of -1 with the converted Boolean therefore gives -1 or 0, so it acts like a
        ' logical And.
        femaleFlag = (Gender2 = "女")

        '  //////////////////////////////////////////////////    咸池大耗
        If femaleFlag And ((IsPeachBlossom(PillarNames(6), PillarNames(4)) Or IsPeachBlossom(PillarNames(2), PillarNames(4))) And IsGreatConsumption(PillarNames(2), PillarNames(4), GetGenderCode(Gender2), GetBranchIndex(PillarNames(2))) Or IsPeachBlossom(PillarNames(2), PillarNames(6)) And IsGreatConsumption(PillarNames(2), PillarNames(6), GetGenderCode(Gender2), GetBranchIndex(PillarNames(2))) Or (IsPeachBlossom(PillarNames(6), PillarNames(8)) Or IsPeachBlossom(PillarNames(2), PillarNames(8))) And IsGreatConsumption(PillarNames(2), PillarNames(8), GetGenderCode(Gender2), GetBranchIndex(PillarNames(2)))) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、咸池大耗同宫，女性这种组合不太好，容易放纵自己。" & vbCrLf & ""
        End If
        '/////////////////////////////////////  女性食神太多
        If Gender2 = "女" And ElementTally29 >= 4 Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、食神多，命理中有食多变伤之说，女性容易放纵自己。" & vbCrLf & ""
        End If
        '//////////////////////////////////
        If Gender2 = "女" And ((TenGodCounts(4) = 2 And TenGodCounts(9) = 1) Or (TenGodCounts(4) = 1 And TenGodCounts(9) = 2)) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、丁壬媾和，女性容易放纵自己。" & vbCrLf & ""
        End If
        '//////////////////////////////
        If Gender2 = "女" And (TenGodInStems(5) Or TenGodInStems(6)) And TenGodInStems(7) And (ElementTally46 > 8 Or ElementTally50 > 8) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、贪财坏印，女性容易放纵自己。" & vbCrLf & ""
        End If

        '/////////////////////////////////    三合局
        If (LifeStageCalculator.IsThreeHarmony(PillarNames(2), PillarNames(4), PillarNames(6)) Or LifeStageCalculator.IsThreeHarmony(PillarNames(2), PillarNames(4), PillarNames(8)) Or LifeStageCalculator.IsThreeHarmony(PillarNames(4), PillarNames(6), PillarNames(8))) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、地支有三合局，易早婚。" & vbCrLf & ""
        End If
        '//////////////////////////////    三会局
        If (IsDirectionalTriad(PillarNames(2), PillarNames(4), PillarNames(6)) Or IsDirectionalTriad(PillarNames(2), PillarNames(4), PillarNames(8)) Or IsDirectionalTriad(PillarNames(4), PillarNames(6), PillarNames(8))) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、地支有三会局，易早婚。" & vbCrLf & ""
        End If
        '/////////////////////////////////  女桃花倒插成婚姻不好
        If (Gender2 = "女") And IsPeachBlossom(PillarNames(6), PillarNames(2)) And LifeStageCalculator.IsThreeHarmony(PillarNames(4), PillarNames(6), PillarNames(8)) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、桃花倒插，异性缘佳，女性婚姻不顺。" & vbCrLf & ""
        End If
        '//////////////////////////////////  财星太衰，没有运气，女早嫁
        If (Gender2 = "女" And (ElementTally24 + ElementTally21 = 0 And ElementTally26 + ElementTally30 <= 1) And ElementTally46 < 8 And ElementTally50 < 8) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、财衰印绝，谈朋友早或早嫁。" & vbCrLf & ""
        End If
        '  ////////////////////////   金神带甲，和劫财
        If (Gender2 = "女" And Not TenGodCounts(1) = 0) And IsGoldenGod(PillarNames(5), PillarNames(6)) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、金神带甲，不利丈夫。" & vbCrLf & ""
        End If
        '///////////////////////////       华盖临印，婚姻不顺
        If (Gender2 = "女") And ((IsCanopyStar(PillarNames(2), PillarNames(6)) And BranchTenGodFlags(2, 7)) Or ((IsCanopyStar(PillarNames(2), PillarNames(8)) Or IsCanopyStar(PillarNames(6), PillarNames(8))) And BranchTenGodFlags(3, 7))) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、日时华盖临印，婚姻不顺，夫子艰难。" & vbCrLf & ""
        End If
        '//////////////////////////////////// 无财无印只有伤官克杀，婚姻不好   
        If (Gender2 = "女" And TenGodInStems(3) And ElementTally24 = 0 And ElementTally21 = 0 And ElementTally26 = 0 And ElementTally30 = 0) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、无财无印透伤官，这种组合不好，很难有独立个性和美满婚姻。" & vbCrLf & ""
        End If
        '//////////////////////////////////////////    食官皆不见，  
        If (Gender2 = "女" And ElementTally23 = 0 And ElementTally22 = 0 And ElementTally27 = 0 And ElementTally29 = 0) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、食官皆不见，婚姻不顺。" & vbCrLf & ""
        End If
        '///////////////////////////////////////////////////////   官杀太旺无制
        If (Gender2 = "女" And (ElementTally23 + ElementTally22) >= 3 And (ElementTally43 > 8 Or ElementTally42 > 8) And ElementTally27 = 0 And ElementTally29 = 0) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、官杀太旺无制，夫不从妻言，或夫难成大器，成功后也不容易守住，往往多变。" & vbCrLf & ""
        End If
        '///////////////////////////////////////////////////// 官杀弱而泄气
        If (Gender2 = "女" And ElementTally23 + ElementTally22 < 2 And ElementTally43 < 8 And ElementTally42 < 8 And ElementTally46 < 8 And ElementTally50 < 8 And ElementTally24 + ElementTally21 >= 2 And ElementTally26 + ElementTally30 <= 2) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、官杀弱而泄气，财星无力，丈夫事业坎坷，懦弱少成。" & vbCrLf & ""
        End If
        '/////////////////////////////
        If (Gender2 = "女") And (SlotFlags(0) Or SlotFlags(1)) And (ElementTally23 + ElementTally22 = 0) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、身旺无官杀，婚姻不顺，不利丈夫。" & vbCrLf & ""
        End If
        '//////////////////
        If (Gender2 = "女") And (PillarNames(5) = "甲" And PillarNames(6) = "寅") Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、甲寅日不利丈夫。" & vbCrLf & ""
        End If
        '//////////////////
        If (Gender2 = "女") And (PillarNames(5) = "戊" And PillarNames(6) = "申") Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、戊申日不利丈夫。" & vbCrLf & ""
        End If
        '//////////////////
        If (Gender2 = "女") And (ElementTally25 + ElementTally28) >= 3 Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、比劫重重，必争夫，且夫有绝妻之义。" & vbCrLf & ""
        End If
        '//////////////////
        If (Gender2 = "女") And (ElementTally24 + ElementTally21) >= 3 And (ElementTally44 > 8 Or ElementTally41 > 8) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、女印多，不利丈夫和子女，因为印克食伤，食伤为子女。" & vbCrLf & ""
        End If
        '//////////////////
        If (Gender2 = "女") And Branch6And8Clashed Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、日时相刑，不利丈夫和子女。" & vbCrLf & ""
        End If
        '//////////////////
        If (Gender2 = "女") And ((TenGodCounts(1) = 2 And TenGodCounts(6) = 1) Or (TenGodCounts(1) = 1 And TenGodCounts(6) = 2)) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、甲己媾和，婚姻不顺。" & vbCrLf & ""
        End If
        '//////////////////   女庚乙（雌雄同体
        If (Gender2 = "女") And ((TenGodCounts(2) = 2 And TenGodCounts(7) = 1) Or (TenGodCounts(2) = 1 And TenGodCounts(7) = 2)) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、庚乙媾和，婚姻不顺。" & vbCrLf & ""
        End If
        '////////////////////////////////////////////////////////////////// 杀多杀旺，婚前很容易被利诱或者迷惑，头脑警惕性不高，容易上当
        If (Gender2 = "女") And ElementTally22 >= 3 And ElementTally42 > 8 Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、女命杀多杀旺，婚前很容易被利诱或者迷惑，头脑警惕性不高，容易上当！" & vbCrLf & ""
        End If
        '//////////////////
        If (Gender2 = "女") And (ElementTally21 + ElementTally24) >= 4 Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、枭印重重，生离死别之妇。" & vbCrLf & ""
        End If
        '//////////////////
        If (Gender2 = "女") And Not ElementTally21 = 0 And Not ElementTally29 = 0 And Not ElementTally27 = 0 Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、柱中枭食并伤官，不利丈夫和子女。" & vbCrLf & ""
        End If
        '////////////////////////////////////////////////////////////////////////////////// 劫财伤官多，择偶欠深思熟虑，婚姻不美满
        If (Gender2 = "女") And ElementTally28 >= 2 And ElementTally27 >= 2 Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、劫财伤官多，择偶欠深思熟虑，婚姻不美满。" & vbCrLf & ""
        End If
        '/////////////////////////////////////////////////////////////////////////////////////////////  癸日生人戊为官，少年定嫁白头郎，柱中亥酉若相见，闭门自守方为尚。
        If (Gender2 = "女") And PillarNames(5) = "癸" And Not TenGodCounts(5) = 0 And Not TwelveStageCounts(10) = 0 And Not TwelveStageCounts(12) = 0 Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、癸日生人戊为官，少年定嫁白头郎，柱中亥酉若相见，闭门自守方为尚。" & vbCrLf & ""
        End If
        '////////////////////////////////////   合多被动，人缘好
        If HarmonyScore >= 3 Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、柱中合多，人缘好，但要把握和异性交往的尺度，免得带来麻烦。另外合多之人易早婚，但早婚确实不利，很难白头偕老。" & vbCrLf & ""
        End If
        '//////////////////////////////////////////////
        If (Gender2 = "女") And PillarWeights(1) > 20 And PillarWeights(3) > 20 And (TenGodInStems(1) Or TenGodInStems(2)) And Not TenGodInStems(3) And Not TenGodInStems(4) And (CycleStemMarks(1) = "官" Or CycleStemMarks(1) = "杀" Or CycleStemMarks(2) = "官" Or CycleStemMarks(2) = "杀") Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、女命身强官杀旺，没有食伤透干，又早行官杀大运，易早婚。" & vbCrLf & ""
        End If
        '///////////////////////////////////////////////
        If Gender2 = "女" And (ElementTally26 + ElementTally30 + ElementTally24 + ElementTally23 + ElementTally29) = 0 Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、女无财官印食，婚姻生活不好。" & vbCrLf & ""
        End If
        '/////////////////////////////////////////////
        If (Gender2 = "女" And ElementTally23 >= 3 And Not ElementTally22 = 0 And Not TenGodInStems(5) And Not TenGodInStems(6)) And (ElementTally26 + ElementTally30 > 0) And (ElementTally46 > 8 Or ElementTally50 > 8) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、柱中官多而明，财伏而旺又带杀，必因酒色私情得财。" & vbCrLf & ""
        End If
        '////////////////////////////////////////////////
        If (Gender2 = "女" And (ElementTally23 + ElementTally22) >= 3 And (ElementTally43 >= 8 Or ElementTally42 >= 8) And (SlotFlags(0) Or SlotFlags(1) Or SlotFlags(2))) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、身旺，官多而旺，因交友多而婚姻难定，因此婚姻不顺。" & vbCrLf & ""
        End If
        '/////////////////////////////////////////
        If ((Gender2 = "女") And (LifeStageCalculator.GetTriadElement(PillarNames(2), PillarNames(4), PillarNames(6)) = "木" Or LifeStageCalculator.GetTriadElement(PillarNames(8), PillarNames(4), PillarNames(6)) = "木")) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、寅卯辰会木局，不利丈夫。" & vbCrLf & ""
        End If
        '////////////////////////////////////
        If (Gender2 = "女") And (ElementTally24 + ElementTally21 >= 4) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、女命印多，防社会交往闲杂混乱，要么易被意识形态不良的人陷害，以至遭到心灵创伤。" & vbCrLf & ""
        End If
        '//////////////////////////////////////////////////////////////////////////////////////////
        If (Gender2 = "女") And ((ElementTally26 + ElementTally30 >= 3 And (ElementTally46 >= 8 Or ElementTally50 >= 8) Or IsCalculated) And (SlotFlags(3) Or SlotFlags(4))) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、身弱财多而旺，或三合财局，异性缘佳，应当妥善处理与异性关系，防患于未然。" & vbCrLf & ""
        End If
        '////////////////////////////////////////////////////////////////////////////////// 男性
        '//////////////////
        If (Gender2 = "男") And (ElementTally21 + ElementTally24) >= 4 Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、柱中印多，易早婚。" & vbCrLf & ""
        End If
        If (Gender2 = "男") And (ElementTally22) >= 4 Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、七杀多，成婚于他乡。" & vbCrLf & ""
        End If
        ' ////////////////////////////////////////////////// 正财坐沐浴或桃花，妻子会因感情耗财。
        If (Gender2 = "男") And ((StemTenGodFlags(0, 5) And (GetLifeStage2(PillarNames(1), PillarNames(2)) = "沐" Or IsPeachBlossom(PillarNames(6), PillarNames(2)))) Or (StemTenGodFlags(1, 5) And ((GetLifeStage2(PillarNames(3), PillarNames(4)) = "沐") Or IsPeachBlossom(PillarNames(6), PillarNames(4)) Or IsPeachBlossom(PillarNames(2), PillarNames(4)))) Or (StemTenGodFlags(2, 5) And ((GetLifeStage2(PillarNames(7), PillarNames(8)) = "沐") Or IsPeachBlossom(PillarNames(2), PillarNames(8)) Or IsPeachBlossom(PillarNames(6), PillarNames(8))))) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、正财坐沐浴或桃花，妻会因情耗财。" & vbCrLf & ""
        End If
        ' ////////////////////////////////////////////////////////  天干逢重财，可能有娶二妻的现象 ; 这个不好定
        If (Gender2 = "男") And ((StemTenGodFlags(0, 5) And StemTenGodFlags(1, 5)) Or (BranchTenGodFlags(0, 5) And BranchTenGodFlags(1, 5))) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、年月干或支都是正财，有娶二妻嫌疑。" & vbCrLf & ""
        End If
        ' /////////////////////////////////////  日柱丧门保不住妻子
        If (Gender2 = "男") And IsFuneralDoor(PillarNames(2), PillarNames(6)) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、日坐丧门，不利妻子。" & vbCrLf & ""
        End If
        ' ///////////////////////////////////////  日柱吊客夫妻容易分开
        If (Gender2 = "男") And IsMourningGuest(PillarNames(2), PillarNames(6)) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、日坐吊客，不利妻子。" & vbCrLf & ""
        End If
        ' /////////////////////////////////  月日时构成阴阳差错的圆圈舞，异路相逢
        If (Gender2 = "男") And PeachBlossomCount <> 0 And YinYangErrorDay <> 0 And ((GetLifeStage2(PillarNames(5), PillarNames(2)) = "帝") Or (GetLifeStage2(PillarNames(5), PillarNames(4)) = "帝") Or (GetLifeStage2(PillarNames(5), PillarNames(6)) = "帝") Or (GetLifeStage2(PillarNames(5), PillarNames(8)) = "帝")) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、命逢阴阳差错，又带桃花，又有日干的帝旺，只要这三个条件具备，易因女人之事而吃官司。诗云：阴阳差错理更微，桃花帝旺莫相随，惹起官司因妇女，不因外祖便因妻。" & vbCrLf & ""
        End If
        ' //////////////////////////////////////////// 正财坐驿马或三合驿马，妻哪怕远方女子，如许多现代的年轻女子，远嫁他乡

        If (Gender2 = "男") And ((IsTravelHorse(PillarNames(6), PillarNames(2)) And (BranchTenGodFlags(0, 5) Or BranchTenGodFlags(0, 6))) Or ((IsTravelHorse(PillarNames(2), PillarNames(4)) Or IsTravelHorse(PillarNames(6), PillarNames(4))) And (BranchTenGodFlags(1, 5) Or BranchTenGodFlags(1, 6))) Or (IsTravelHorse(PillarNames(2), PillarNames(6)) And (BranchTenGodFlags(2, 5) Or BranchTenGodFlags(2, 6))) Or ((IsTravelHorse(PillarNames(2), PillarNames(8)) Or IsTravelHorse(PillarNames(6), PillarNames(8))) And (BranchTenGodFlags(3, 5) Or BranchTenGodFlags(3, 6)))) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、马星临财，主娶远方女子为妻。" & vbCrLf & ""
        End If
        '//////////////////////////////////////////////////////////////////////////////////// 正财坐三合马星只是正财行马运会吉，本身正财坐马星，妻子的品行更好。本条就是这样的道理，正财坐马星，求容易帮助自己，贤能
        If (Gender2 = "男") And ((IsTravelHorse(PillarNames(6), PillarNames(2)) And StemTenGodFlags(0, 5)) Or ((IsTravelHorse(PillarNames(2), PillarNames(4)) Or IsTravelHorse(PillarNames(6), PillarNames(4))) And StemTenGodFlags(1, 5)) Or ((IsTravelHorse(PillarNames(2), PillarNames(8)) Or IsTravelHorse(PillarNames(6), PillarNames(8))) And StemTenGodFlags(2, 5))) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、正财坐马星，妻子贤能。" & vbCrLf & ""
        End If
        '//////////////////////////////////// 正财坐羊刃，难得阴柔的贤妻
        If (Gender2 = "男") And ((IsYangBlade(PillarNames(1), PillarNames(2)) And StemTenGodFlags(0, 5)) Or (IsYangBlade(PillarNames(3), PillarNames(4)) And StemTenGodFlags(1, 5)) Or (IsYangBlade(PillarNames(7), PillarNames(8)) And StemTenGodFlags(2, 5))) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、正财坐羊刃，难得贤妻。" & vbCrLf & ""
        End If
        '//////////////////////////////////////////////  正财与日柱合
        If (Gender2 = "男") And ((IsStemCombination(PillarNames(5), PillarNames(3)) And StemTenGodFlags(1, 5)) Or (IsStemCombination(PillarNames(5), PillarNames(7)) And StemTenGodFlags(2, 5))) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、正财与日柱合，夫妻恩爱和睦。" & vbCrLf & ""
        End If
        ' //////////////////////////////////////////////////////////  正财食神并透，可得贤妻调节生活享乐
        If (Gender2 = "男") And TenGodInStems(5) And TenGodInStems(4) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、正财食神并透，可得妻助。" & vbCrLf & ""
        End If
        '/////////////////////////////////////////  正财被劫夺
        If (Gender2 = "男") And ((IsStemCombination(PillarNames(5), PillarNames(3)) And StemTenGodFlags(1, 5) And IsStemCombination(PillarNames(5), PillarNames(1)) And StemTenGodFlags(0, 5)) Or (IsStemCombination(PillarNames(5), PillarNames(7)) And StemTenGodFlags(2, 5) And IsStemCombination(PillarNames(5), PillarNames(3)) And StemTenGodFlags(1, 5))) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、正财争合日主，有双妻。" & vbCrLf & ""
        End If
        '//////////////////////////////////////////////   偏财坐建禄，事业易成功，双亲或妻大富
        If (Gender2 = "男") And StemTenGodFlags(1, 6) And ((PillarNames(3) = "甲" And PillarNames(4) = "寅") Or (PillarNames(3) = "乙" And PillarNames(4) = "卯") Or (PillarNames(3) = "庚" And PillarNames(4) = "申") Or (PillarNames(3) = "辛" And PillarNames(4) = "酉")) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、偏财坐建禄，父或妻发达荣华。" & vbCrLf & ""
        End If
        '/////////////////////////////////////////////// 偏财坐空亡，则很可能妻子早夭
        If (Gender2 = "男") And ((IsVoidBranch(PillarGanZhi(3), PillarNames(2)) And StemTenGodFlags(0, 6)) Or (IsVoidBranch(PillarGanZhi(3), PillarNames(4)) And StemTenGodFlags(1, 6)) Or (IsVoidBranch(PillarGanZhi(3), PillarNames(8)) And StemTenGodFlags(2, 6))) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、偏财坐空亡，妻易早丧。" & vbCrLf & ""
        End If
        ' /////////////////////////////////////////////////// 最后一个为本人之所藏
        If (Gender2 = "男") And (PillarStems(3, 0) = "才" Or PillarStems(3, 1) = "才" Or PillarStems(3, 2) = "才" Or PillarStems(3, 0) = "财" Or PillarStems(3, 1) = "财" Or PillarStems(3, 2) = "财") And (SpareFlag21 Or SpareFlag22) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、时柱地支藏财，可能会因您妻子的才华、修养、经济状况等方面的原因不如意，而容易得到小龄异性的尊重、喜欢和爱慕。" & vbCrLf & ""
        End If
        ' ////////////////////////////////////////////// 伤官见官
        If (Gender2 = "男") And TenGodInStems(1) And TenGodInStems(3) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、伤官见官，易有外遇。" & vbCrLf & ""
        End If
        ' The note text ends without a line break. The PillarWeights(4) branch below completes it,
        ' either with an extra sentence plus vbCrLf or with vbCrLf alone.
        If (Gender2 = "女") And TenGodInStems(1) And TenGodInStems(2) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、官杀混杂，婚姻选择时其心不定，婚后不是本人就是丈夫心猿意马，感情不专，夫妇难以真心相对，和睦相处。必须行运到去杀留官或去官留杀时，方得改善。"
            ' A weight of 24 adds the 财旺生官 sentence; a weight of 23 ends the note with only the
            ' line break.
            If PillarWeights(4) >= 24 Then
                SectionFour += "财旺生官，再婚几率大。" & vbCrLf & ""
            Else
                SectionFour += vbCrLf & ""
            End If
        End If
        ' This repeats the previous condition and also requires tallies 29 and 27 above zero, so
        ' whenever this note appears the 官杀混杂 note above it has appeared too.
        If (Gender2 = "女") And TenGodInStems(1) And TenGodInStems(2) And ElementTally29 > 0 And ElementTally27 > 0 Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、命局官杀混杂，又有食伤，多情多欲，应注意节制。" & vbCrLf & ""
        End If
        '  天干全夫星婚姻不顺
        If (Gender2 = "女") And (StemTenGodFlags(0, 1) Or StemTenGodFlags(0, 2)) And (StemTenGodFlags(1, 1) Or StemTenGodFlags(1, 2)) And (StemTenGodFlags(2, 1) Or StemTenGodFlags(2, 2)) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、天干全夫星，婚姻不顺，多婚之象。" & vbCrLf & ""
        End If
        '  //////////////////////////////////////////////地支全夫星
        If (Gender2 = "女") And (BranchTenGodFlags(0, 1) Or BranchTenGodFlags(0, 2)) And (BranchTenGodFlags(1, 1) Or BranchTenGodFlags(1, 2)) And (BranchTenGodFlags(2, 1) Or BranchTenGodFlags(2, 2)) And (BranchTenGodFlags(3, 1) Or BranchTenGodFlags(3, 2)) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、地支全夫星，婚姻不顺，多婚之象。" & vbCrLf & ""
        End If
        '////////////////////////////////////////////////////////////////////////////////////////////////////////////////
        If (Gender2 = "女") And IsStemCombination(PillarNames(1), PillarNames(3)) And (StemTenGodFlags(0, 1) Or StemTenGodFlags(1, 1)) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、正官被合，为人多情，易有婚外恋。" & vbCrLf & ""
        End If
        '/////////////////////////////////////////////////////////////////////////////////////////////////////////////
        If (Gender2 = "女") And (ElementTally26 + ElementTally30 = 0) And (ElementTally24 + ElementTally21 >= 3) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、无财印多，不利丈夫。" & vbCrLf & ""
        End If
        '////////////////////////////////////////////  食神多则不利丈夫
        If (Gender2 = "女") And ElementTally29 >= 4 Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、食神多则不利丈夫。" & vbCrLf & ""
        End If
        '/////////////////////////////////////////////////////////////       七杀无制，女子易受男子欺，不守贞节
        If (Gender2 = "女") And (ElementTally22 >= 4 And (ElementTally29 + ElementTally27 = 0)) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、七杀无制，易受男子欺，难守贞节。" & vbCrLf & ""
        End If
        '/////////////////////////////////////  时柱七杀，日坐羊刃，不利丈夫，如作助产士可解
        If (Gender2 = "女" And StemTenGodFlags(2, 2)) And IsYangBlade(PillarNames(5), PillarNames(6)) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、时柱七杀，日坐羊刃，不利丈夫，如作助产士可解。" & vbCrLf & ""
        End If
        ' //////////////////////////////////////////////   官星在日时柱，七杀在前，第一次恋爱不成功
        If (Gender2 = "女") And ((StemTenGodFlags(0, 2) Or BranchTenGodFlags(0, 2)) And (StemTenGodFlags(1, 1) Or BranchTenGodFlags(1, 1) Or BranchTenGodFlags(2, 1)) Or (StemTenGodFlags(1, 2) Or BranchTenGodFlags(1, 2)) And BranchTenGodFlags(2, 1)) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、官星在日或时柱，七杀在前，第一次恋爱不成功。" & vbCrLf & ""
        End If
        '  ////////////////////////////////////////////////////////////   日支被月支或时支合走
        If (Gender2 = "女") And (Branch4And6Harmed Or Branch6And8Harmed) Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、日支被月支或时支合走，虽夫妻感情好，但爱人易被他人合走。" & vbCrLf & ""
        End If

        '  日时两人合纳喜
        If (LifeStageCalculator.GetPairElement(PillarNames(6), PillarNames(8)) = "金" And SpareFlag23 Or LifeStageCalculator.GetPairElement(PillarNames(6), PillarNames(8)) = "木" And SpareFlag24 Or LifeStageCalculator.GetPairElement(PillarNames(6), PillarNames(8)) = "水" And SpareFlag25 Or LifeStageCalculator.GetPairElement(PillarNames(6), PillarNames(8)) = "火" And SpareFlag26 Or LifeStageCalculator.GetPairElement(PillarNames(6), PillarNames(8)) = "土" And SpareFlag27) And BranchGodPresent(2) And Not Branch4And6Harmed And Not Branch2And6Harmed And Not Branch2And6Combined And Not Branch4And6Combined And Not Branch2And6Clashed And Not Branch4And6Clashed Then
            ' These three rules have no gender test. They append to Report rather than
            ' SectionFour, yet still advance the shared NoteCount. And binds tighter than Or, so
            ' each element name counts only with its own SpareFlag. Nothing short-circuits, so
            ' GetPairElement is called five times per rule. The three rules differ in which branch
            ' is paired with the day branch and in which harmed, combined and clashed flags must be clear.
            NoteCount += 1
            Report += "　　" + CStr(NoteCount) + "、日支为喜用神，与时支再合成喜用神，配偶对自己事业很有帮助，两人很默契，再事业方面配合的天衣无缝。" & vbCrLf & ""
        End If
        ' ////////////////////////////////////  对家人帮助好，十分配偶对自己的家人和睦
        If (LifeStageCalculator.GetPairElement(PillarNames(6), PillarNames(4)) = "金" And SpareFlag23 Or LifeStageCalculator.GetPairElement(PillarNames(6), PillarNames(4)) = "木" And SpareFlag24 Or LifeStageCalculator.GetPairElement(PillarNames(6), PillarNames(4)) = "水" And SpareFlag25 Or LifeStageCalculator.GetPairElement(PillarNames(6), PillarNames(4)) = "火" And SpareFlag26 Or LifeStageCalculator.GetPairElement(PillarNames(6), PillarNames(4)) = "土" And SpareFlag27) And BranchGodPresent(2) And Not Branch6And8Harmed And Not Branch2And6Harmed And Not Branch2And6Combined And Not Branch6And8Combined And Not Branch2And6Clashed And Not Branch6And8Clashed Then
            ' Across all three Report rules, the day branch must be free of harm, combination and
            ' clash with both of the branches other than the one it is paired with. For example,
            ' this month pairing clears the year–day and day–hour flags.
            NoteCount += 1
            Report += "　　" + CStr(NoteCount) + "、日支为喜用神，与月支再合成喜用神，会和他人配合默契，敦亲睦邻，夫妻恩爱，和家人关系也很好。" & vbCrLf & ""
        End If
        ' ///////////////////////  对父母恩义厚，就算配偶的父母很喜欢自己，十分恩爱的意思
        If (LifeStageCalculator.GetPairElement(PillarNames(6), PillarNames(2)) = "金" And SpareFlag23 Or LifeStageCalculator.GetPairElement(PillarNames(6), PillarNames(2)) = "木" And SpareFlag24 Or LifeStageCalculator.GetPairElement(PillarNames(6), PillarNames(2)) = "水" And SpareFlag25 Or LifeStageCalculator.GetPairElement(PillarNames(6), PillarNames(2)) = "火" And SpareFlag26 Or LifeStageCalculator.GetPairElement(PillarNames(6), PillarNames(2)) = "土" And SpareFlag27) And BranchGodPresent(2) And Not Branch6And8Harmed And Not Branch4And6Harmed And Not Branch4And6Combined And Not Branch6And8Combined And Not Branch4And6Clashed And Not Branch6And8Clashed Then
            NoteCount += 1
            Report += "　　" + CStr(NoteCount) + "、日支为喜用神，与年支再合成喜用神，表示配偶深得己方长辈之喜爱，相处融洽。" & vbCrLf & ""
        End If
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////  桃花临劫确实绘破财，
        If (Gender2 = "女") And ((IsPeachBlossom(PillarNames(6), PillarNames(2)) And IsRobberyStar(PillarNames(6), PillarNames(2)) And (Branch2And4Clashed Or Branch2And4Combined)) Or _
                          ((IsPeachBlossom(PillarNames(6), PillarNames(4)) Or IsPeachBlossom(PillarNames(2), PillarNames(4))) And (IsRobberyStar(PillarNames(6), PillarNames(4)) Or IsRobberyStar(PillarNames(2), PillarNames(4))) And (Branch2And4Clashed Or Branch2And4Combined Or Branch4And6Clashed Or Branch4And6Combined)) Or _
                          (IsPeachBlossom(PillarNames(2), PillarNames(6)) And IsRobberyStar(PillarNames(2), PillarNames(6)) And (Branch4And6Clashed Or Branch4And6Combined Or Branch6And8Clashed Or Branch6And8Combined)) Or _
                          ((IsPeachBlossom(PillarNames(6), PillarNames(8)) Or IsPeachBlossom(PillarNames(2), PillarNames(8))) And (IsRobberyStar(PillarNames(2), PillarNames(8)) Or IsRobberyStar(PillarNames(6), PillarNames(8))) And (Branch6And8Clashed Or Branch6And8Combined))) Then
            ' Each peach-blossom position counts only with the clash or combination flags listed
            ' beside it. The year goes with year–month, the month with year–month or month–day,
            ' the day with month–day or day–hour, and the hour with day–hour.
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、桃花临劫，遇刑冲， 因色破财或引起争斗官司。" & vbCrLf & ""
        End If
        '/////////////////////////////////////////////////////////////////////////////////////////
        '  桃花在年柱，大都长得和蔼可亲，得人怜爱，喜欢与异性谈天说笑，但无非分之想，懂得严守分寸，适可而止，坚守礼仪，不逾规矩
        If (Gender2 = "女") And IsPeachBlossom(PillarNames(6), PillarNames(2)) And Not Branch2And4Harmed And Not Branch2And6Harmed And Not Branch2And8Harmed Then
            NoteCount += 1
            SectionFour += "　　" + CStr(NoteCount) + "、桃花在年柱，大都长得和蔼可亲，得人怜爱，喜欢与异性谈天说笑，但无非分之想，懂得严守分寸，适可而止，坚守礼仪，不逾规矩。" & vbCrLf & ""
        End If
        ' There is no gender test. And binds tighter than Or, so each peach-blossom position
        ' counts only with the harm flags listed beside it: the year with year–month, the month
        ' with year–month or month–day, the day with month–day or day–hour, and the hour with
        ' day–hour. This follows the same pattern as the 桃花临劫 rule, using harm flags instead of
        ' clash and combination flags.
        If (IsPeachBlossom(PillarNames(6), PillarNames(2)) And Branch2And4Harmed Or (IsPeachBlossom(PillarNames(6), PillarNames(4)) Or IsPeachBlossom(PillarNames(2), PillarNames(4))) And (Branch2And4Harmed Or Branch4And6Harmed) Or IsPeachBlossom(PillarNames(2), PillarNames(6)) And (Branch4And6Harmed Or Branch6And8Harmed) Or (IsPeachBlossom(PillarNames(6), PillarNames(8)) Or IsPeachBlossom(PillarNames(2), PillarNames(8))) And Branch6And8Harmed) Then
            '  桃花带合，为人风流多情
            NoteCount += 1
            ' This is the last note the routine appends. Whatever NoteCount holds afterwards is
            ' the value that later sections continue from.
            SectionFour += "　　" + CStr(NoteCount) + "、桃花带合，为人风流多情，要加强自身约束力。" & vbCrLf & ""
        End If
    End Sub

End Module
