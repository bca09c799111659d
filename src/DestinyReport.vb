''' <summary>
''' Every string and the counter live at module level, so all callers share one report. A second
''' build started before the first finishes would mix entries into the same buffers.
''' </summary>
Friend Module DestinyReport
    ''' <summary>
    ''' These five public strings are the module's whole output. BuildReport fills StarText and
    ''' PersonalityText, then assembles FullReport from all of them. Summary and Remarks are joined
    ''' into FullReport, but none of the builders in this module writes to them. Within one
    ''' BuildReport call they are therefore still the empty strings ResetText left, unless other
    ''' code assigns them between the reset and the final join.
    ''' </summary>
    Public FullReport As String, PersonalityText As String, StarText As String, Summary As String, Remarks As String
    ''' <summary>
    ''' This is one running entry number shared by StarText and PersonalityText. Every entry does
    ''' "entryNumber += 1" and then writes the number, so numbering starts at 1 after ResetText. One
    ''' build adds far fewer entries than the Short range holds.
    ''' </summary>
    Private entryNumber As Short

    ''' <summary>
    ''' The call order sets the numbering. Star, god-usage and pattern notes go into StarText and
    ''' take the low numbers. Day-master and ten-god notes go into PersonalityText and take the
    ''' higher numbers. FullReport puts StarText before PersonalityText, so entries read in
    ''' ascending order. Moving AddDayMasterTraits or AddTenGodTraits ahead of the StarText builders
    ''' would print the numbers out of sequence.
    ''' </summary>
    Public Sub BuildReport()
        ' Must run first. Without it, this report would be appended to the previous one and its
        ' numbering would continue from the last entry.
        ResetText()
        ' Each builder continues the shared counter from where the previous one stopped. For
        ' example, if AddStarNotes writes 3 entries and AddGodUsageNotes writes 2, the first
        ' AddPatternNotes entry is numbered 6. Reordering these three calls renumbers their
        ' entries but keeps them inside StarText. Reordering them against the two PersonalityText
        ' builders below changes which buffer holds the low numbers.
        AddStarNotes()
        AddGodUsageNotes()
        AddPatternNotes()
        ' From here on, entries go to PersonalityText. If the three StarText builders wrote 10
        ' entries between them, the first day-master entry is numbered 11. That only reads
        ' correctly because FullReport places StarText ahead of PersonalityText.
        AddDayMasterTraits()
        AddTenGodTraits()
        ' The heading is a fixed literal. The parts are joined in the order Summary, StarText,
        ' PersonalityText, Remarks, and each entry already ends in vbCrLf.
        FullReport = "一、性格简评与心理趋向： （事常知足心常乐，人到无求品自高） " & vbCrLf & Summary & StarText & PersonalityText & Remarks & vbCrLf
    End Sub

    ''' <summary>
    ''' Clears every buffer and restarts numbering at 0 so the next entry is numbered 1.
    ''' </summary>
    Public Sub ResetText()
        ' Assigning "" gives every buffer a known empty value for the += appends that follow.
        ' FullReport is not cleared here, because BuildReport replaces it whole with a single
        ' assignment rather than appending to it.
        PersonalityText = ""
        StarText = ""
        Summary = ""
        Remarks = ""
        entryNumber = 0
    End Sub

    ''' <summary>
    ''' PillarTenGodFlags(3, n) selects the day-stem line. As the texts show, n runs 1 to 10 in stem
    ''' order: 1 is 甲, 2 is 乙, and so on up to 10 for 癸. Each element block then tests that
    ''' element's own score with a fixed StemRowScores index: 木 uses 1, 火 uses 3, 土 uses 4, 金 uses
    ''' 0, 水 uses 2. The other indices give the counterweights named in each text. And and Or here
    ''' never short-circuit, so every operand runs. All the arrays must hold these indices even when
    ''' the element test is already false.
    ''' </summary>
    Public Sub AddDayMasterTraits()
        '日干为甲
        If FourPillarsChart.PillarTenGodFlags(3, 1) Then
            ' Every entry in the module follows this two-step pattern: increment the shared Short,
            ' then append a full-width indent, the number, the 、 separator, the text and vbCrLf.
            ' The & operator converts the Short to its decimal digits, so entry 12 appears as 12、.
            ' Skipping the increment would give two entries the same number.
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为甲木，有仁慈恻隐之心，柔顺而爱好和平，有上进心，好华美事物，具风雅性格，进退有情有义，处事负责，但缺乏敏捷的应变能力。" & vbCrLf
        End If

        '日干为乙
        If FourPillarsChart.PillarTenGodFlags(3, 2) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为乙木，性格柔顺，喜行善事，有利人益我之仁心，且有同情心，性情和蔼，善与人结交朋友，外表谦虚，但内心占有欲望强烈。" & vbCrLf
        End If

        ' Wood counts as balanced only for a score of 2 or 3, and only if SlotFlags(1) or
        ' SlotFlags(2) is set. The other elements accept 2 to 4.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And PillarRelations.StemRowScores(1) <= 3 And PillarRelations.StemRowScores(1) >= 2 And (StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then
            ' Element blocks test GetStemElement(PillarNames(5)), not the PillarTenGodFlags
            ' columns used for the stem entries, so a 甲 or 乙 day can receive its stem entry and
            ' several wood entries at once. For example, with StemRowScores(1) = 3,
            ' StemRowScores(3) = 3 and SlotFlags(2) set, both this entry and the 身旺土多 entry below
            ' print, each with its own number.
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为木，且木性调和，其人有主见，肯接受他人意见，和乐平易，济物利人，宅心仁厚，端庄秀丽，福源深广，老尤健康。" & vbCrLf
        End If

        '至旺
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木" And PillarRelations.StemRowScores(1) = 4 Or PillarRelations.StemRowScores(1) > 4) And PillarRelations.StemRowScores(0) < 3 And PillarRelations.StemRowScores(3) < 3 Then
            ' Inside the parentheses, And binds tighter than Or, so the test reads (month branch
            ' element is 木 And score = 4) Or score > 4. A score of 5 qualifies whatever the month
            ' is, while a score of 4 needs a wood month branch. Unlike the earth, metal and water
            ' 至旺 checks, this one also requires StemRowScores(0) and StemRowScores(3) to stay
            ' below 3.
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为木，四柱木太多，性情偏执，刚强不屈，太过自信，难以合群，容易因外来刺激而激动，有嫉妒心，一生阻碍较多。(重点)" & vbCrLf
        End If

        ' A score of exactly 1 marks wood as too weak. A score of 4 with no wood month branch
        ' matches none of the three strength bands.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And PillarRelations.StemRowScores(1) = 1 Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为木，四柱木太弱，意志较弱，易为外力所支配，处事缺乏条理，易斤斤计较而因小失大。(重点)" & vbCrLf
        End If

        ' This is the only wood entry whose gate accepts SlotFlags(0). With only SlotFlags(3) or
        ' SlotFlags(4) set it never prints. Example: StemRowScores(3) = 4, StemRowScores(1) = 2
        ' and SlotFlags(0) set passes. StemRowScores(3) = 5 fails, because only 3 and 4 are
        ' accepted there.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And (PillarRelations.StemRowScores(3) = 3 Or PillarRelations.StemRowScores(3) = 4) And PillarRelations.StemRowScores(1) >= 2 And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为木，身旺土多，为人豪爽，资质聪敏，长相秀丽，天赋特厚，思想远大，心性和平，能在社会上占有相当地位，众望所归。 也要注意小聪明之流露，其人喜饰外表，自我陶醉，个性敏感，审美观念浓厚，但具强烈之虚荣心。(重点)" & vbCrLf
        End If

        ' The 八字X多 entries share one shape: a counterweight score at 4 or more, a limit of 2 or
        ' less on a second score, and usually a SlotFlags gate. Example: StemRowScores(4) = 5,
        ' StemRowScores(1) = 2 and SlotFlags(3) set prints this entry. Raising StemRowScores(1) to
        ' 3 suppresses it.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And PillarRelations.StemRowScores(4) >= 4 And PillarRelations.StemRowScores(1) <= 2 And (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为木，八字土多，不切实际，承诺常常落空，过于自信且有些自负，对于钱财、物质、感情很执着，对人虽有好意，但事后常有疑心他人之毛病。(重点)" & vbCrLf
        End If

        ' This has the same shape as the entry above, with StemRowScores(0) as the counterweight.
        ' The two tests read different counterweight indices but the same limit and gate. A chart
        ' with StemRowScores(4) and StemRowScores(0) both at 4 or more, wood at 2 or less and
        ' SlotFlags(3) or (4) set therefore prints both entries, numbered consecutively.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And PillarRelations.StemRowScores(0) >= 4 And PillarRelations.StemRowScores(1) <= 2 And (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为木，八字金多，其人思想清高，带几分傲气，很容易因受挫折而灰心丧气。(重点)" & vbCrLf
        End If

        ' This wood entry has no SlotFlags gate at all. It prints on the two scores alone, for
        ' example StemRowScores(2) = 4 with StemRowScores(1) = 2, whatever SlotFlags holds.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And PillarRelations.StemRowScores(2) >= 4 And PillarRelations.StemRowScores(1) <= 2 Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为木，八字水多，思想经常改变，好奇心重，做事疏忽怠慢，易见异思迁。(重点)" & vbCrLf
        End If

        '日干为丙火
        If FourPillarsChart.PillarTenGodFlags(3, 3) Then
            ' The ten stem entries are separate If blocks, not an ElseIf chain. How many of them
            ' print depends entirely on how many of PillarTenGodFlags(3, 1) to (3, 10) are set
            ' when this method runs.
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为丙火，性情急躁，重表现，喜欢辩论，比较冲动，说话急促，不善考虑，自尊心强。" & vbCrLf
        End If

        '日干为丁火
        If FourPillarsChart.PillarTenGodFlags(3, 4) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为丁火，生性柔和、消极，重牺牲，万事顾虑周到，思维细腻，富有同情心与智慧，有进取心，但多疑与心机是其缺点。" & vbCrLf
        End If

        ' Fire's balanced band reads StemRowScores(3) from 2 to 4, with the same SlotFlags(1)/(2)
        ' gate as wood.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And PillarRelations.StemRowScores(3) <= 4 And PillarRelations.StemRowScores(3) >= 2 And (StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为火，且火性调和，有辞让端谨之风，恭敬谦和之气，言行稍有急躁，出手大方，善写文章，做事明快，富有创造力。" & vbCrLf
        End If

        ' Fire strength is judged here from BranchTally(4), not from StemRowScores. 50 or more
        ' counts as too strong and 10 or less as too weak. A fire chart scoring 11 to 49 gets
        ' neither entry.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And BaZiPatternDeterminer.BranchTally(4) >= 50 Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为火，火气太旺，性情急躁，易冲动，事后常常后悔；夫妇间虽非怨偶，终苦琴瑟失和，宜修心养性，调和理智情感。(重点)" & vbCrLf
        End If

        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And BaZiPatternDeterminer.BranchTally(4) <= 10 Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为火，火气太弱，性情机巧，做事有时轻重失调，有始无终。喜走极端，钱财聚散匆匆，为人处事欠圆通而惹人反感，于前途有碍。(重点)" & vbCrLf
        End If

        ' Fire's 木多 entry has no SlotFlags gate, like wood's 水多 entry. Example: StemRowScores(1) =
        ' 4 with StemRowScores(3) = 2 prints. StemRowScores(3) = 3 does not.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And PillarRelations.StemRowScores(1) >= 4 And PillarRelations.StemRowScores(3) <= 2 Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为火，八字木多，擅机变之才华，百变权谋，精打细算，矜夸自负，多好冒险，又喜见异思迁。如能改变这些缺点，可达成志愿，有所发展。(重点)" & vbCrLf
        End If

        ' The limit here falls on StemRowScores(1), the same index the entry above requires to be
        ' 4 or more. The two entries therefore cannot both print for one chart: this one needs
        ' that score at 2 or less, the previous one at 4 or more.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And PillarRelations.StemRowScores(4) >= 4 And PillarRelations.StemRowScores(1) <= 2 And (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为火，八字土多，性急口快，略显天真，凡事不能保守秘密，言行反复不一，行动不太稳重，如能遇寅卯辰木运的话，可得良好影响。(重点)" & vbCrLf
        End If

        ' For metal-heavy fire, the limit is on StemRowScores(2), not fire's own StemRowScores(3).
        ' Example: StemRowScores(0) = 4, StemRowScores(2) = 1 and SlotFlags(4) set prints, even
        ' when fire's own score is high.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And PillarRelations.StemRowScores(0) >= 4 And PillarRelations.StemRowScores(2) <= 2 And (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为火，八字金多，性情暴躁，自负心较强，喜怒无常，言语行动冒失，易遭毁谤打击。(重点)" & vbCrLf
        End If

        ' Three limits apply at once: water at 4 or more, both StemRowScores(4) and
        ' StemRowScores(3) at 2 or less, and one of SlotFlags(2), (3) or (4). Unlike the two fire
        ' entries above, SlotFlags(2) also opens the gate here.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And PillarRelations.StemRowScores(2) >= 4 And PillarRelations.StemRowScores(4) <= 2 And PillarRelations.StemRowScores(3) <= 2 And (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(2)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为火，八字水多，其人喜好机巧，计划常变，名至而实不归，做事时有挫折，宜修心养性。(重点)" & vbCrLf
        End If

        '日干为戊土
        If FourPillarsChart.PillarTenGodFlags(3, 5) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为戊土，诚实厚重，性情笃实沉稳，为人直来直去。" & vbCrLf
        End If

        '日干为己土
        If FourPillarsChart.PillarTenGodFlags(3, 6) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为己土，重视内涵，多才多艺，行事依循规律，用心规矩，然见识能力欠广，易生疑心。" & vbCrLf
        End If

        ' Earth's own score is StemRowScores(4). Balanced means 2 to 4 with SlotFlags(1) or
        ' SlotFlags(2).
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And PillarRelations.StemRowScores(4) <= 4 And PillarRelations.StemRowScores(4) >= 2 And (StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为土，调和旺相，讲信用，诚实，敦厚至诚，言行相顾，责任感强，度量宽广，自信心强，性喜安静，不喜权势，待人随和，少年老成，富有耐心，并有坚韧之性。" & vbCrLf
        End If

        '至旺
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" And PillarRelations.StemRowScores(4) = 4 Or PillarRelations.StemRowScores(4) > 4) Then
            ' Earth's 至旺 test has no counterweight limits, only (month branch element is 土 And
            ' score = 4) Or score > 4. The balanced band above also accepts 4. An earth score of 4
            ' with an earth month branch and SlotFlags(1) or (2) set therefore prints both the
            ' balanced entry and this one.
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为土，且土气太旺，固执己见，性情偏屈，随机应变能力差，喜欢独居，有避世脱俗之念，工作往往不为人知，朋友很少。(重点)" & vbCrLf
        End If

        ' Only a score of exactly 1 is treated as weak here. A score of 0 fails this test, the
        ' balanced band (2 or more) and 至旺 (4 or more), so it prints no earth strength entry.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And PillarRelations.StemRowScores(4) = 1 Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为土，土气偏枯，退缩怕事，较为自私，缺乏诚心与信用，为人处事神秘莫测。(重点)" & vbCrLf
        End If

        ' Beyond the counts, wood must lead earth by at least 2. For example, 5 − 3 = 2 passes and
        ' 4 − 3 = 1 fails.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And PillarRelations.StemRowScores(1) >= 4 And PillarRelations.StemRowScores(0) <= 2 And (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) And PillarRelations.StemRowScores(1) - PillarRelations.StemRowScores(4) >= 2 Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为土，八字木多，做事事倍功半，反应缓慢，一生多劳碌。(重点)" & vbCrLf
        End If

        ' The fire-over-earth entry uses the same lead-of-two rule as the wood one.
        ' StemRowScores(3) = 5 with StemRowScores(4) = 3 passes. StemRowScores(3) = 4 with
        ' StemRowScores(4) = 3 fails, even though fire reaches the 4 threshold.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And PillarRelations.StemRowScores(3) >= 4 And PillarRelations.StemRowScores(2) <= 2 And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And PillarRelations.StemRowScores(3) - PillarRelations.StemRowScores(4) >= 2 Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为土，八字火多，很讲义气，但缺乏社交手腕，与人亲切，但又多疑心，如能改正自私与斤斤计较的缺点，将有很好发展。(重点)" & vbCrLf
        End If

        ' Metal must also lead earth by 2, and SlotFlags(2) is accepted alongside (3) and (4).
        ' Example: StemRowScores(0) = 6, StemRowScores(4) = 4, StemRowScores(3) = 2 and
        ' SlotFlags(2) set gives a lead of 2 and prints.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And PillarRelations.StemRowScores(0) >= 4 And PillarRelations.StemRowScores(3) <= 2 And (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(2)) And PillarRelations.StemRowScores(0) - PillarRelations.StemRowScores(4) >= 2 Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为土，八字金多，思想清高，喜做事，重信义，性情刚强带几分燥气，具有感性，任性不拘，忍耐力小。(重点)" & vbCrLf
        End If

        ' There is no explicit lead test here. Earth's own score must instead be 2 or less while
        ' water is 4 or more, which means water always leads earth by at least 2 whenever the
        ' other tests pass.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And PillarRelations.StemRowScores(2) >= 4 And PillarRelations.StemRowScores(4) <= 2 And PillarRelations.StemRowScores(3) <= 2 And (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(2)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为土，八字水多，其人喜好机巧，计划常变，名至而实不归，做事时有挫折。(重点)" & vbCrLf
        End If

        '日干为庚金
        If FourPillarsChart.PillarTenGodFlags(3, 7) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为庚金，精神粗旷豪爽，义气轻燥，性情刚烈而重义气，个性好胜，具有破坏性，人缘佳，容易相处。" & vbCrLf
        End If

        '日干为辛金
        If FourPillarsChart.PillarTenGodFlags(3, 8) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为辛金，性情较阴沉，温润秀气，重感情，虚荣心强而爱面子，有强烈的自尊心，气质佳，但缺乏强烈的意志力。" & vbCrLf
        End If

        ' Metal's own score is StemRowScores(0).
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And PillarRelations.StemRowScores(0) <= 4 And PillarRelations.StemRowScores(0) >= 2 And (StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为金，调和旺相，其人仗义疏财，勇敢豪杰，知廉耻，处事有决断力，有人品与权威，善于交际，爱好文学，艺术，音乐，富有才干。" & vbCrLf
        End If

        '至旺
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" And PillarRelations.StemRowScores(0) = 4 Or PillarRelations.StemRowScores(0) > 4) Then
            ' Metal shows the same overlap as earth. A metal score of 4 with a metal month branch
            ' and SlotFlags(1) or (2) set yields both the balanced entry above and this 至旺 entry.
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为金，金气太过，其人好勇无谋，重义气，言多语速快，临事易冲动，容易因太刚强而遭受挫折。(重点)" & vbCrLf
        End If

        ' Only exactly 1 counts as weak. Metal scores of 0 or 1, and 4 without a metal month
        ' branch, each fall outside at least one of the three metal strength bands.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And PillarRelations.StemRowScores(0) = 1 Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为金，金气偏枯，遇事忧疑，寡言慎语，遇挫折易灰心。(重点)" & vbCrLf
        End If

        ' Example: StemRowScores(1) = 5, StemRowScores(0) = 2 and SlotFlags(3) set gives 5 − 2 =
        ' 3, so the entry prints. Setting StemRowScores(0) to 3 fails the limit of 2 before the
        ' lead test matters.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And PillarRelations.StemRowScores(1) >= 4 And PillarRelations.StemRowScores(0) <= 2 And (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) And PillarRelations.StemRowScores(1) - PillarRelations.StemRowScores(0) >= 2 Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为金，八字木多，对财利很在乎，难得吃亏，言行不能相顾。(重点)" & vbCrLf
        End If

        ' For fire-heavy metal, the limit falls on StemRowScores(2), not metal's own
        ' StemRowScores(0). The gate accepts SlotFlags(2), (3) or (4).
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And PillarRelations.StemRowScores(3) >= 4 And PillarRelations.StemRowScores(2) <= 2 And (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(2)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为金，八字火多，做事缺乏耐心，交友时合时分。如果金火并旺，刚直不阿，忠于其事，善与人同，众望所归。(重点)" & vbCrLf
        End If

        ' Earth-heavy metal is the one metal 多 entry gated on SlotFlags(0) or (1) rather than the
        ' weak-self flags. Example: StemRowScores(4) = 6, StemRowScores(0) = 4, StemRowScores(1) =
        ' 2 and SlotFlags(1) set gives 6 − 4 = 2 and prints.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And PillarRelations.StemRowScores(4) >= 4 And PillarRelations.StemRowScores(1) <= 2 And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And PillarRelations.StemRowScores(4) - PillarRelations.StemRowScores(0) >= 2 Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为金，八字土多，心中无主见，易见风转舵，作事无长远计划。(重点)" & vbCrLf
        End If

        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And PillarRelations.StemRowScores(2) >= 4 And PillarRelations.StemRowScores(4) <= 2 And PillarRelations.StemRowScores(0) <= 2 And (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(2)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为金，八字水多，为人聪明，刚强而任性，患得患失之心重，自信太强。(重点)" & vbCrLf
        End If

        '日干为壬水
        If FourPillarsChart.PillarTenGodFlags(3, 9) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为壬水，有依赖心，乐观，向外，度量宽广，富于勇气，聪明又任性。" & vbCrLf
        End If

        '日干为癸水
        If FourPillarsChart.PillarTenGodFlags(3, 10) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为癸水，平静，柔和，内向，勤勉力行，然爱好猜忌，注重规则，并且有重情调，喜钻牛角尖的倾向。" & vbCrLf
        End If

        ' Water's own score is StemRowScores(2).
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And PillarRelations.StemRowScores(2) <= 4 And PillarRelations.StemRowScores(2) >= 2 And (StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为水，调和旺相，有智慧，度量宽大，性情善良，思维细密，深谋远虑，有见识学问，记忆力强。" & vbCrLf
        End If

        '至旺
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" And PillarRelations.StemRowScores(2) = 4 Or PillarRelations.StemRowScores(2) > 4) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为水，水气太过，为人不拘小节，性情犹豫，行动矛盾，对于外界事物感染迅速，以致变化无定，幻想强烈，有时言多善辩，有时沉默缄口。(重点)" & vbCrLf
        End If

        ' GetStemElement(PillarNames(5)) is re-evaluated in every test instead of being held in a
        ' local. Because And and Or never short-circuit, it runs even in blocks whose other
        ' conditions are already false, for example while a water chart passes through every wood
        ' test.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And PillarRelations.StemRowScores(2) = 1 Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为水，水气偏枯，富于依赖心，易改变计划，胆小怕事。(重点)" & vbCrLf
        End If

        ' Example: StemRowScores(1) = 5, StemRowScores(2) = 3, StemRowScores(0) = 1 and
        ' SlotFlags(4) set gives 5 − 3 = 2 and prints. With StemRowScores(2) = 4, the lead is only
        ' 1 and nothing prints.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And PillarRelations.StemRowScores(1) >= 4 And PillarRelations.StemRowScores(0) <= 2 And (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) And PillarRelations.StemRowScores(1) - PillarRelations.StemRowScores(2) >= 2 Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为水，八字木多，容易义气用事，性情软弱，缺乏耐性。(重点)" & vbCrLf
        End If

        ' The limit is on water's own StemRowScores(2), at 2 or less, while fire,
        ' StemRowScores(3), must reach 4. SlotFlags(2), (3) or (4) opens the gate.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And PillarRelations.StemRowScores(3) >= 4 And PillarRelations.StemRowScores(2) <= 2 And (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(2)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为水，八字火多，处理金钱无条理，漫无节制，缺乏自信。(重点)" & vbCrLf
        End If

        ' For earth-heavy water, the limiting score is StemRowScores(1), wood, not water's own
        ' StemRowScores(2). Only SlotFlags(3) or (4) opens the gate.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And PillarRelations.StemRowScores(4) >= 4 And PillarRelations.StemRowScores(1) <= 2 And (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为水，八字土多，意志薄弱，犹疑不决。(重点)" & vbCrLf
        End If
    End Sub

    ''' <summary>
    ''' Appends in a fixed order: one water/metal entry, a cold-month entry, the ten-god
    ''' temperaments, then one verse for the day stem and one for PillarNames(4). Entry numbers
    ''' continue from AddDayMasterTraits.
    ''' </summary>
    Public Sub AddTenGodTraits()
        ' This is a day-master condition that continues the water checks. Its position only
        ' affects which number it receives.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And PillarRelations.StemRowScores(0) >= 4 And PillarRelations.StemRowScores(3) <= 2 And PillarRelations.StemRowScores(4) <= 2 And PillarRelations.StemRowScores(2) <= 2 And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) Then
            ' Example: StemRowScores(0) = 5, with StemRowScores(3), (4) and (2) each at 2 or less
            ' and SlotFlags(1) set, prints this entry. Water at 3 suppresses it. So does having
            ' only SlotFlags(2) set, since the gate accepts (0) and (1) alone.
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、日干为水，金多时，其人有高度的智慧，反应灵敏，自信力强，但不喜欢反省自己，有些眼高手低。(重点)" & vbCrLf
        End If

        ' This prints only when PillarNames(4) is 亥, 子 or 丑 and ElementTotals(1) +
        ' ElementTotals(3) is at most 2.
        If BaziChart.PillarNames(4) <> "未" And BaziChart.PillarNames(4) <> "戌" And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑") And
            FourPillarsChart.ElementTotals(1) + FourPillarsChart.ElementTotals(3) <= 2 Then
            ' ElementTotals is a separate array from StemRowScores and is summed here over indices
            ' 1 and 3. Example: ElementTotals(1) = 1 and ElementTotals(3) = 1 give 2, which prints
            ' for a 子 month. A sum of 3 or more prints nothing, whatever the month.
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、火太弱，缺乏进取、积极和野心，本身性格冷淡，不够外向。" & vbCrLf
        End If

        ' As the texts show, ten-god index i runs from 1 for 正官, through 2 偏官, 3 伤官, 4 食神, 5 正财, 6
        ' 偏财, 7 正印, 8 偏印 and 9 比肩, to 10 for 劫财. Each temperament needs the god in TenGodInStems
        ' and flagged in StemTenGodFlags row 1 or row 2. Several can print for one chart.
        If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(2, 1)) Then
            ' Example: TenGodInStems(1) true with StemTenGodFlags(2, 1) set prints the 正官
            ' temperament. With only StemTenGodFlags(0, 1) set it does not, because row 0 is never
            ' consulted in these ten tests.
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、正官心性。优点：为人端庄，稳重，正直保守，秉公尚义，负责任，重信用，讲规范，安于本分，重视精神生活，职业特点有目标理想，肯服务人群，易得群众爱戴信任。缺点：往往不够积极，过于保守及优柔寡断，以至临事犹豫不决而常坐失良机。" & vbCrLf
        End If
        If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.StemTenGodFlags(1, 2) Or FourPillarsChart.StemTenGodFlags(2, 2)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、偏官心性。优点：为人志大进取，坚强果决，嫉恶如仇，见义勇为，抑强扶弱，不善虚饰，具革命性及叛逆性。勇于突破环境，开创新机。举止威严有权，有领导力，可得部属及子女之敬畏。缺点：个性刚强，有时过于偏激，别人难以适应，因此较少知心朋友，多年友谊亦于一日之间反目。由于好胜心强，对人猜忌而不信任，亦较易树敌招祸。又由于冲动，常致行事粗鲁凶暴。" & vbCrLf
        End If
        If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.StemTenGodFlags(1, 3) Or FourPillarsChart.StemTenGodFlags(2, 3)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、伤官心性。优点：领悟力强，理想高远，追求完美生活。有独裁倔强个性。自信甚强，斗志昂扬，学习能力强，易成英雄人物。伤官在命，若非多学多能，就是相貌清秀。在自由事业，精密技术、演艺事业方面，易获特殊成功，也可站在台前或从事口才之事业。缺点：领悟力与兴趣广泛，博而不精。易恃才而骄，不喜世俗礼法拘束，行为易致任性乖张。为达目的，甚或以私害公，伤人而不自知。如原局再财多，则会贪得无厌。好管闲事，易招人误会。男宜克制私欲，以免违反伦理法律，女宜注意修德，以防影响婚嫁。" & vbCrLf
        End If
        If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.StemTenGodFlags(1, 4) Or FourPillarsChart.StemTenGodFlags(2, 4)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、食神心性。优点：智慧聪明，有才华，气质高雅，重精神和物质之均衡发展。为人温和，通情达理，不与人争，思想脱俗，对精神生活追求很有目标。感情强，爱好文艺歌舞，凡事能预先为长远打算。亦主有口福，善烹调。缺点：理想高远，易致超脱现实。耐性虽有，体力不足。喜幻想，不喜被拘束。思想清高，自负不凡，内心常觉空虚寂寞。喜吃零食，喜烹调，对饮食文化有一定见解，在外吃饭机会多。" & vbCrLf
        End If
        If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(2, 5)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、正财心性。优点：言行力求合乎中庸，不喜标新立异及惹是生非。守本份，努力工作，勤俭，任劳任怨。爱护家庭，对妻儿尽责，守信用，能知足。缺点：爱惜金钱，不免吝啬寡情。过于谨慎，以致魄力不足。行事欠缺恒心，虎头蛇尾过于安分，略嫌刻板。计较小人得失而因小失大。行事欠变通，不免憨真固执。" & vbCrLf
        End If
        If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.StemTenGodFlags(1, 6) Or FourPillarsChart.StemTenGodFlags(2, 6)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、偏财心性。优点：精力充沛，性情急躁，待人慷慨豪爽。精明干练，善于掌握机会赚钱。擅交际，处事圆滑机智，举止轩昂，言行有威，一生多机缘巧遇，常有意外收获，乐观不怕挫折。缺点：豪爽慷慨，不大重视金钱，易致奢移浪费。不喜静坐家中，喜外出工作。喜钻营，擅交际，圆滑，多情，男性则女人缘多，易影响家庭婚姻生活，金钱与女人运得失均大，常有意外开销。" & vbCrLf
        End If
        If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.StemTenGodFlags(1, 7) Or FourPillarsChart.StemTenGodFlags(2, 7)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、正印心性。优点：为人方正亲切，宽容仁慈，不计仇恨，重名誉，讲人情，能得享现成之福气。重视内涵及气质，追求学问，自远小人，易得名誉，易近宗教。缺点：较有依赖性。思想天真不切实际。不善于察言观色，常因轻重不分而自讨没趣，又由于好面子而过于矫饰，严重者甚至贪脏枉法。" & vbCrLf
        End If
        If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.StemTenGodFlags(1, 8) Or FourPillarsChart.StemTenGodFlags(2, 8)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、偏印心性。优点：领悟力极强，感觉敏锐，善于观察，警觉性高并能保密，喜创造，好学艺术，擅长怪招奇术，思想细腻，行事老练，喜怒不形于色，能予异性安全感。缺点：耐性不足，行事三心二意，常无事空忙。多学少成，思想奇特，标新立异。亦喜抄捷径旁门左道。内向多疑，喜钻牛角尖，喜独处不喜群居及参加社交活动，常予人孤僻之感。" & vbCrLf
        End If
        If FourPillarsChart.TenGodInStems(9) And (FourPillarsChart.StemTenGodFlags(1, 9) Or FourPillarsChart.StemTenGodFlags(2, 9)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、比肩心性。优点：意志坚定，一旦决定某事，决不轻易改变。自尊心强，明分寸，知进退，不做非分之求。自信心强，乐观进取，自我观念极重，与朋友虽保持距离，但重情意。缺点：刚愎自用，易与人发生争执。自我为先，较不体谅别人。虽与人和睦相处，交友虽多，知心极少，对部属及亲人欠融通。人缘诚信度不高，面上而已，非结义之交，口头虽称赞别人，内心却不服气。" & vbCrLf
        End If
        ' The temperaments are appended in fixed god-index order 1 to 10, not in order of
        ' prominence. A chart with both 偏官 and 劫财 always lists 偏官 first, with the lower number.
        If FourPillarsChart.TenGodInStems(10) And (FourPillarsChart.StemTenGodFlags(1, 10) Or FourPillarsChart.StemTenGodFlags(2, 10)) Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、劫财心性。优点：个性强而突出，口才好，善于在社交场合制造气氛，博人好感。反应灵敏，应变力强。性情矛盾，自我冲突常情绪化，易交朋友，也易失去朋友。缺点：脾气执拗，不服输，野心大，浮而不实，嫉妒心强，具有双重人格。不善理财。男子易对女性多情，对妻子不够体贴，并易因兄弟朋友之事与妻子争执。对朋友慷慨。如果劫财太多，行事粗鲁，易有勇而无谋。" & vbCrLf
        End If

        ' Exactly one of these ten matches when PillarNames(5) holds a stem character. Any other
        ' value adds nothing. Each entry spans three lines: the trait, the verse, and the
        ' luck-period notes.
        If BaziChart.PillarNames(5) = "甲" Then
            ' The stem verses compare PillarNames(5) directly with a character, whereas
            ' AddDayMasterTraits uses PillarTenGodFlags for the same stems. The two sections
            ' describe the same stem only when both sources hold the same day stem.
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、性格耿直、爽快、不绕弯子，刚健、仁慈、自负又高傲，对世故生疏，不能平易近人。" & vbCrLf & "　　诗诀：甲木巍峨成栋梁，天地人间立纲常。成就大业金为贵，东妹西哥梦思长。" & vbCrLf & "　　行亥运，学业成名；午运主有伤灾病残；申运有死里逃生之灾；未戌运，富冠乡野；丙运，福满乾坤；丁运，退职还乡；辛、酉运，官拜华堂；乙运，变动、破财。" & vbCrLf
        End If
        If BaziChart.PillarNames(5) = "乙" Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、体质纤巧、柔嫩、顺和、灵透、能忍让，多愁善感、不果断。" & vbCrLf & "　　诗诀：月中仙子娇人宠，悬河午门翰苑名。坐守金殿得奇功，最怕西佛击钟声。" & vbCrLf & "　　行酉运，防伤残；甲运，钱财不聚，多变动；午运，诗书成名；戊、己运，富比陶朱；庚、申运，官至侍郎；丙、丁运，艺海生涯。" & vbCrLf
        End If
        If BaziChart.PillarNames(5) = "丙" Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、性急，刚愎自用，能吃苦，勇猛有本事，事业心强，欠持久，主观，操心劳碌之人。" & vbCrLf & "　　诗诀：太阳东升秀一方，秋高气爽珠宝商。最怕黄昏落日时，江海波涛功名伤。" & vbCrLf & "　　甲、寅运，豪光四放，其焰无穷；戊运，财满仓库；己运，掩息火光；辛运，没其身形；丁运，千里徒劳，破财三家；亥、壬运，病患不断。" & vbCrLf
        End If
        If BaziChart.PillarNames(5) = "丁" Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、柔和、秀美、迷人，善交际，有心计，看不透，喜迎合，飘洒。" & vbCrLf & "　　诗诀：雨落江心暗复生，太阳相见夺光明。秋夜明月照寒窗，高山流水暗无声。" & vbCrLf & "　　癸运，有死丧之灾；丙运，多变动，耗财不聚，小人诽谤；酉运，堆金积玉；戊运，伤名声；壬运，曙光灿烂，官禄荣身；丑运，财库有根。" & vbCrLf
        End If
        If BaziChart.PillarNames(5) = "戊" Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、为人稳重、心直、憨厚，善交友，固执，倔强。" & vbCrLf & "　　诗诀：青山流水江山秀，玉女仙子月中游。坐守中央通八州，平川寺钟相见愁。" & vbCrLf & "　　辛运，功名失望；丙、丁运，学业有成；己运，财产分张；癸、子运，金银满屋；甲运，职位荣显；乙运，钱财消耗，为官不显名。" & vbCrLf
        End If
        If BaziChart.PillarNames(5) = "己" Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、心底宽容，能吃苦，性情慢，自卑感重，坦率、正直、少主见、不活套。" & vbCrLf & "　　诗诀：水绕花溪暗柳青，日月能使功名成。艮山之上贵无量，二月春风万事空。" & vbCrLf & "　　壬运，财多福厚；戊运，家资破耗，事多变故；庚运，仕途忧伤；酉运，柳暗花明。" & vbCrLf
        End If
        If BaziChart.PillarNames(5) = "庚" Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、威仪、果断、专制、善恶分明，不服人，顽皮，刚正不屈。" & vbCrLf & "　　诗诀：秋月风霜道上行，金戈铁马跃出征。风清月雪漫东南，江河沉戈掩名声。" & vbCrLf & "　　乙运，心旷神怡；壬运，福寿无边；癸运，丧吊并临；戊、乙运，安享清福；巳、午运，官职显赫；辛、酉运，动荡人生。" & vbCrLf
        End If
        If BaziChart.PillarNames(5) = "辛" Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、敏锐，外柔内刚，沉静，透析深刻。" & vbCrLf & "　　诗诀：翰苑之名依青山，日照湖海景色鲜。东方仙子送宝来，秋风夏日莫相见。" & vbCrLf & "　　庚运，破财，日夜愁长；戊运，文采灿烂；子运，福到财门开；甲、乙运，富命；丙运，贵显名门；丁运，残伤有病。" & vbCrLf
        End If
        If BaziChart.PillarNames(5) = "壬" Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、事业心强，有气魄胆量，一心想干大事业，奔波，不怕困难，勇猛，只共患难，不共安乐，浮沉多。" & vbCrLf & "　　诗诀：一江春水经百川，天际横流总无边。金堂玉马走西南，天山冰雪愁少年。" & vbCrLf & "　　戊、己运，职高位重；丁、未运，财福缠腰；庚、癸运，财散丢官，少年不发迹，夫妻难团圆。" & vbCrLf
        End If
        If BaziChart.PillarNames(5) = "癸" Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、憨直，势利，圆滑，只知排难，不知解愁，足智多谋，是非不分。" & vbCrLf & "　　诗诀：秋雨霖霖意绵绵，一生功名在青山。惊涛骇浪平生志，伊甸行程天涯远。" & vbCrLf & "　　戊运，有功名；壬运，人生不定，漂泊；辛运，受偏，情人反目成仇；丁运，名显四方；甲、乙运，艺也成名，天涯为生；丙运，疾病不断。" & vbCrLf
        End If

        ' One verse per branch character in PillarNames(4). An unmatched value adds nothing.
        If BaziChart.PillarNames(4) = "子" Then
            ' Unlike the stem entries, these branch entries have two lines each, the trait and the
            ' verse, with no luck-period line. String equality with ten or twelve distinct
            ' literals means at most one stem entry and at most one branch entry print.
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、志气不凡，为人英豪，机警，敏捷，性急，白手成家，自创业绩。" & vbCrLf & "　　诗诀：墨池泉涌占魁名，人间冷暖自相生。烽火战马身无定，高山流水仕宦程。" & vbCrLf
        End If
        If BaziChart.PillarNames(4) = "丑" Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、离祖劳心，辛苦，固执，好斗，有暗疾，喜云游，慕僧侣。" & vbCrLf & "　　诗诀：丽日秋爽杀气高，干戈影里逞英豪。羊失西南马奔北，塞上将军弃宝刀。" & vbCrLf
        End If
        If BaziChart.PillarNames(4) = "寅" Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、聪明，中年有权，威猛刚直。" & vbCrLf & "　　诗诀：万里河谷吹东风，山川流水到命中。不去山林匿遁迹，台阁勋业显英名。" & vbCrLf
        End If
        If BaziChart.PillarNames(4) = "卯" Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、温和，洁净，有鼓动性，做事有头有尾。" & vbCrLf & "　　诗诀：风雷激荡壮士行，金玉娇妹在长亭。天翻地覆日失色，三顾茅庐出孔明。" & vbCrLf
        End If
        If BaziChart.PillarNames(4) = "辰" Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、机智多谋，心细，善心计，性急。" & vbCrLf & "　　诗诀：东方卧龙飞九天，随云和雨跃山川。文章一惊名天下，多向林泉觅天仙。" & vbCrLf
        End If
        If BaziChart.PillarNames(4) = "巳" Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、有智谋，有文权，有魄力，四方有名。" & vbCrLf & "　　诗诀：骑马横笛越天堑，万里风尘英名传。楚国边塞终世业，秦山回首是家园。" & vbCrLf
        End If
        If BaziChart.PillarNames(4) = "午" Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、有才华，能征战，不怕苦，英俊，潇洒。" & vbCrLf & "　　诗诀：午门双拱异寻常，北方天子弛疆场。一生征战勋业名，位至三杰佐高皇。" & vbCrLf
        End If
        If BaziChart.PillarNames(4) = "未" Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、服从，劳碌，信佛，离祖。" & vbCrLf & "　　诗诀：小溪流水花似海，藏官藏印不藏财。无母不行金水地，寒水偏喜南方来。" & vbCrLf
        End If
        If BaziChart.PillarNames(4) = "申" Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、狡猾，勇敢，常出外，防车祸，多变化，技艺见长。" & vbCrLf & "　　诗诀：车马道上行匆匆，红炉金鼎铸利锋。青龙白虎两相见，珠玉肌肤几回生。" & vbCrLf
        End If
        If BaziChart.PillarNames(4) = "酉" Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、刚直，斤斤计较，忠于职守，注重得失，有时暴躁，圆滑。" & vbCrLf & "　　诗诀：寺钟长鸣流水清，漫步西南少人迎。最喜太阳没其身，金石相逢不计程。" & vbCrLf
        End If
        If BaziChart.PillarNames(4) = "戌" Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、好强，固执，是非多，艺道有名，忠心，一生多磨难，婚姻不顺，不求人。" & vbCrLf & "　　诗诀：世说百科艺有名，翰墨文海难中兴。青龙误入迷魂阵，收取火器水得用。" & vbCrLf
        End If
        If BaziChart.PillarNames(4) = "亥" Then
            entryNumber += 1
            PersonalityText += "　　" & entryNumber & "、心性慈善，悟性高，懒散，喜游动，好享受，一生辛勤。" & vbCrLf & "　　诗诀：江河百汇振有声，山重水复蓬莱景。凄风冷雨月蒙蒙，红颜难得少儿红。" & vbCrLf
        End If
    End Sub

    ''' <summary>
    ''' Writes to StarText. The stem sits at odd PillarNames indices and its branch at the next even
    ''' index, as in IsKuiGang(5, 6) and GetLifeStage2(1, 2). Both star helpers take the day or year
    ''' reference first and the branch under test second.
    ''' </summary>
    Public Sub AddStarNotes()
        '桃花，天乙，文昌
        If StarRules.PeachBlossomCount <> 0 And StarRules.NobleCount <> 0 And StarRules.LiteraryScore <> 0 Then
            ' All three star counts must be nonzero. A zero count for any one suppresses the
            ' entry.
            entryNumber += 1
            StarText += "　　" & entryNumber & "、命带桃花、天乙、文昌，气质文雅，喜爱文学音乐舞蹈等，怜惜花草虫鱼，喜爱浪漫脱俗的生活，易陷于幻想之中。（重点）" & vbCrLf
        End If

        '天月二德
        If StarRules.HeavenlyVirtueFlag <> 0 And StarRules.MonthlyVirtueFlag <> 0 Then
            ' Both virtue flags must be nonzero. Either one alone adds nothing, and no separate
            ' single-virtue entry exists in this module.
            entryNumber += 1
            StarText += "　　" & entryNumber & "、命带天月二德，其人平易近人，为人至诚至厚，做事公道，一生少病，对法律法规有一定的认识和警醒，大多数时逢凶化吉。（重点）" & vbCrLf
        End If

        '桃花
        If StarRules.PeachBlossomCount <> 0 And PillarRelations.StemRowScores(2) >= 4 And PillarRelations.StemRowScores(1) + PillarRelations.StemRowScores(4) <= 3 Then
            ' Peach blossom combined with water: StemRowScores(2) at 4 or more, while wood,
            ' StemRowScores(1), and earth, StemRowScores(4), together stay at 3 or less. Example:
            ' water 4, wood 2 and earth 1 sum to 3 and print. Raising earth to 2 makes 4 and
            ' suppresses the entry.
            entryNumber += 1
            StarText += "　　" & entryNumber & "、命带桃花而水多，异性缘佳，但如不加强修养，控制自己，也会惹出麻烦。（重点）" & vbCrLf
        End If

        '日坐魁罡冲
        If StarRules.IsKuiGang(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And (LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), BaziChart.PillarNames(8))) Then
            ' Kui Gang on the day pillar must clash with the branch on either side, PillarNames(4)
            ' or PillarNames(8).
            entryNumber += 1
            StarText += "　　" & entryNumber & "、魁罡遇冲，其人胆大，敢说敢干，无论面对的是师长还是领导。" & vbCrLf
        End If

        ' And binds tighter than Or, so this is four (star At position And harm) alternatives
        ' joined by Or. A peach-blossom branch counts only when it is harmed by a neighbouring
        ' branch.
        If StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And PillarRelations.Branch2And4Harmed Or
            (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And (PillarRelations.Branch2And4Harmed Or PillarRelations.Branch4And6Harmed) Or
            StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And (PillarRelations.Branch4And6Harmed Or PillarRelations.Branch6And8Harmed) Or
            (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And PillarRelations.Branch6And8Harmed Then
            ' Example: IsPeachBlossom(PillarNames(6), PillarNames(4)) true with Branch4And6Harmed
            ' true satisfies the second alternative, even when Branch2And4Harmed is false. A star
            ' at PillarNames(8) needs Branch6And8Harmed specifically.
            entryNumber += 1
            StarText += "　　" & entryNumber & "、桃花带合，为人风流儒雅，深得异性喜欢。" & vbCrLf
        End If

        '桃花见杀
        If BaziChart.Gender2 = "女" And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And FourPillarsChart.BranchTenGodFlags(0, 2) Or
            (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And FourPillarsChart.BranchTenGodFlags(1, 2) Or
            StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And FourPillarsChart.BranchTenGodFlags(2, 2) Or
            (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And FourPillarsChart.BranchTenGodFlags(3, 2)) Then
            ' The outer parentheses make the 女 test apply to all four alternatives. Without them
            ' it would apply only to the first.
            entryNumber += 1
            ' Each alternative pairs a branch position with its own BranchTenGodFlags row, all in
            ' column 2: PillarNames(2) with row 0, (4) with row 1, (6) with row 2 and (8) with row
            ' 3. This is the same position-to-row pairing used by the 劫财羊刃 test below.
            StarText += "　　" & entryNumber & "、女命桃花带杀，交异性朋友要注意，还要在交往中克制自己，否则误会较多。（重点）" & vbCrLf
        End If

        '日坐魁罡
        If StarRules.IsKuiGang(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And BaziChart.Gender2 = "女" Then
            entryNumber += 1
            ' This entry needs no clash. A female chart whose Kui Gang day also clashes therefore
            ' receives both the clash entry above and this one.
            StarText += "　　" & entryNumber & "、女命带魁罡，文章好，临事果断，操持能干，巾帼不让须眉。但心性过度刚强，因而于婚姻家庭有所影响。" & vbCrLf
        End If

        '空亡、贵人、华盖一起出现
        If StarRules.VoidCount <> 0 And StarRules.NobleCount <> 0 And StarRules.CanopyCount <> 0 Then
            ' All three counts must be nonzero. NobleCount also gates the first entry of this
            ' method, so one chart can print both.
            entryNumber += 1
            StarText += "　　" & entryNumber & "、空亡、贵人、华盖一起出现，其人有大智慧，性情恬静，品德清高，是具有追求真理与智慧的超凡入圣之士，易为世人钦仰。（重点）" & vbCrLf
        End If

        '羊刃
        If StarRules.YangBladeScore <> 0 And Not FourPillarsChart.SpareFlag18 Then
            ' The blade note requires SpareFlag18 to be clear. With SpareFlag18 set, as in the 劫财
            ' 为喜用 entry, this prints nothing.
            entryNumber += 1
            StarText += "　　" & entryNumber & "、命带羊刃，且为忌神，性格大多性急刚暴，外貌温和，内情执拗，对别人采取不信任的态度，主观意识强，不轻易采纳别人意见，思想容易走极端。 其人崇尚英雄、义气，因此也会容易亲近坏人。（容易被意识不良的人因个人目的或者小集团利益而软化利用，放弃原则，甚至于会生出麻烦来，一般时候自己不一定感觉得出来！）（重点）" & vbCrLf
        End If

        '伤官为忌神
        If FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.SpareFlag20 And FourPillarsChart.SpareFlag13 And StemBranchRules.ElementTally29 * StemBranchRules.ElementTally48 + StemBranchRules.ElementTally27 * StemBranchRules.ElementTally45 > StemBranchRules.ElementTally23 * StemBranchRules.ElementTally43 + StemBranchRules.ElementTally22 * StemBranchRules.ElementTally42 Then
            ' A worked example: with Tally29 = 2, Tally48 = 8, Tally27 = 1 and Tally45 = 7, the
            ' left side is 16 + 7 = 23. With Tally23 = 1, Tally43 = 7, Tally22 = 1 and Tally42 =
            ' 6, the right side is 7 + 6 = 13. Since 23 > 13, the entry prints. Equal sides print
            ' nothing.
            entryNumber += 1
            StarText += "　　" & entryNumber & "、伤官为忌神，食伤值大于官杀值，暗示官场中的贵人作用欠力，运程中欲望比较多，壮志未酬。" & vbCrLf
        End If

        '劫财羊刃两头居
        If StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) And StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And FourPillarsChart.BranchTenGodFlags(0, 10) And FourPillarsChart.BranchTenGodFlags(3, 10) Then
            ' The blade must sit on both PillarNames(2) and PillarNames(8), with 劫财 flagged in
            ' branch rows 0 and 3.
            entryNumber += 1
            StarText += "　　" & entryNumber & "、劫财羊刃两头居，其人表里不一。" & vbCrLf
        End If

        '驿马临长生帝旺
        If StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) = "长" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) = "帝") Or
            (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) = "长" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) = "帝") Or
            StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) = "长" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) = "帝") Or
            (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) = "长" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) = "帝") Then
            ' GetLifeStage2 returns single-character stage codes, and "长" and "帝" are matched
            ' literally. A one-character change to those codes would silently stop these entries.
            entryNumber += 1
            ' This uses the same four-alternative layout as the peach-blossom entries. Each
            ' travel-horse position is paired with the life stage of the day stem, PillarNames(5),
            ' at that same branch.
            StarText += "　　" & entryNumber & "、驿马所临地支是日主之长生或帝旺，命主聪明伶俐，机灵应变，事业变得快，不会墨守成规。（重点）" & vbCrLf
        End If

        '驿马临死绝
        If StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) = "绝") Or
            (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) = "绝") Or
            StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) = "绝") Or
            (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) = "绝") Then
            entryNumber += 1
            ' This has the same shape as the entry above, with 死 and 绝. One GetLifeStage2 result
            ' cannot equal both 长 and 死, but different positions can match different entries, so
            ' both may print for one chart.
            StarText += "　　" & entryNumber & "、驿马所临地支是日主死绝之地，命主见异思迁，没有恒心，一生较难有大成就。" & vbCrLf
        End If

        '驿马临官
        If StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) = "临" Or
            (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) = "临" Or
            StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) = "临" Or
            (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) = "临" Then
            entryNumber += 1
            ' Only 临 matches here. A travel horse at a 帝 branch prints the 长/帝 entry above but not
            ' this one.
            StarText += "　　" & entryNumber & "、驿马所临地支是日主临官之地，命主名利顺遂，但一生奔波。" & vbCrLf
        End If

        ' Any one of six alternatives is enough. A TravelHorseCount of 2 or more prints the entry
        ' on its own.
        If StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And PillarRelations.Branch2And4Combined Or
            (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch4And6Combined) Or
            StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And (PillarRelations.Branch4And6Combined Or PillarRelations.Branch6And8Combined) Or
            (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And PillarRelations.Branch6And8Combined Or
            StarRules.TravelHorseCount >= 2 Or
            StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And (BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(6) = "寅" Or BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(6) = "亥" Or BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(6) = "巳" Or BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(6) = "申") Then
            ' Example: PillarNames(5) = 丙 and PillarNames(6) = 寅 with
            ' IsTravelHorse(PillarNames(2), PillarNames(6)) true prints through the last
            ' alternative alone. No combination flag and no TravelHorseCount are needed.
            entryNumber += 1
            StarText += "　　" & entryNumber & "、柱有驿马，个性好动，一生走动多，走动大。" & vbCrLf
        End If

        If StarRules.YangBladeScore <> 0 And StarRules.GeneralStarCount <> 0 And FourPillarsChart.TenGodInStems(2) Then
            entryNumber += 1
            ' Three independent conditions: a nonzero blade score, a nonzero general-star count
            ' and 偏官, god index 2, in the stems. No SlotFlags gate applies.
            StarText += "　　" & entryNumber & "、羊刃、将星带七杀，威严不屈，纪律严明，军人特性明显，有领导才能，大多掌握实权。" & vbCrLf
        End If

        '枭神带刃
        If StarRules.YangBladeScore <> 0 And FourPillarsChart.TenGodInStems(8) And (StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) Or StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) Or StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) Or StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(8))) And FourPillarsChart.TwelveStageCounts(5) <> 0 And FourPillarsChart.TwelveStageCounts(9) <> 0 Then
            entryNumber += 1
            ' The blade must sit on one of the four branch positions against the day stem.
            ' TwelveStageCounts(5) and (9), which are 辰 and 申 in the branch order used below, must
            ' both be nonzero.
            StarText += "　　" & entryNumber & "、枭神带刃穷凶恶，三合刃局雪上霜；不是因公灾三刑，也怕病药食色亡。" & vbCrLf
        End If

        '华盖逢空
        If StarRules.CanopyFlags(1) And StarRules.VoidFlags(1) Or StarRules.CanopyFlags(2) And StarRules.VoidFlags(2) Or StarRules.CanopyFlags(3) And StarRules.VoidFlags(3) Or StarRules.CanopyFlags(4) And StarRules.VoidFlags(4) Then
            entryNumber += 1
            ' The pairs are checked index by index, 1 with 1 through 4 with 4. Canopy at index 1
            ' with void at index 2 does not count.
            StarText += "　　" & entryNumber & "、华盖逢空，喜欢离群索居，孤独自得。" & vbCrLf
        End If

        '文昌逢食神
        If (LifeStageCalculator.ColumnLabels(0) = "食" Or LifeStageCalculator.PillarStems(0, 1) = "食") And StarRules.ScholarFlags(1) Or
            LifeStageCalculator.PillarStems(1, 1) = "食" And StarRules.ScholarFlags(2) Or
            (LifeStageCalculator.ColumnLabels(0) = "食" Or LifeStageCalculator.PillarStems(2, 1) = "食") And StarRules.ScholarFlags(3) Or
            (LifeStageCalculator.ColumnLabels(2) = "食" Or LifeStageCalculator.PillarStems(3, 1) = "食") And StarRules.ScholarFlags(4) Then
            entryNumber += 1
            ' Labels are compared with the single character 食 using =, so they must hold exactly
            ' that character with nothing around it.
            StarText += "　　" & entryNumber & "、食神与文昌同宫，思维上乘，雄辩滔滔。" & vbCrLf
        End If

        '命带金舆
        If StarRules.GoldenCarriageCount > 0 Then
            entryNumber += 1
            ' The count is tested with > 0, not <> 0 as the other star counts are, so only a
            ' positive count prints.
            StarText += "　　" & entryNumber & "、命带金舆，一生利官近贵，与汽车等交通工具有缘常坐车或自己会开车。" & vbCrLf
        End If

        ' The four branch groups are joined by Or inside the outer parentheses. The result is then
        ' suppressed by any of the combinations Branch2And4Combined, Branch4And6Combined or
        ' Branch4And8Combined.
        If ((BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌") And (FourPillarsChart.TenGodCounts(3) <> 0 Or FourPillarsChart.TenGodCounts(4) <> 0) And (FourPillarsChart.TenGodCounts(5) <> 0 Or FourPillarsChart.TenGodCounts(10) <> 0) Or
            ((BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰") And (FourPillarsChart.TenGodCounts(9) <> 0 Or FourPillarsChart.TenGodCounts(10) <> 0 Or FourPillarsChart.TenGodCounts(5) <> 0 Or FourPillarsChart.TenGodCounts(6) <> 0) And (FourPillarsChart.TenGodCounts(3) <> 0 Or FourPillarsChart.TenGodCounts(8) <> 0 Or FourPillarsChart.TenGodCounts(1) <> 0 Or FourPillarsChart.TenGodCounts(5) <> 0)) Or
            (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") And (FourPillarsChart.TenGodCounts(7) <> 0 Or FourPillarsChart.TenGodCounts(8) <> 0) And (FourPillarsChart.TenGodCounts(2) <> 0 Or FourPillarsChart.TenGodCounts(7) <> 0) Or
            (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未") And (FourPillarsChart.TenGodCounts(1) <> 0 Or FourPillarsChart.TenGodCounts(2) <> 0) And (FourPillarsChart.TenGodCounts(4) <> 0 Or FourPillarsChart.TenGodCounts(9) <> 0)) And
            Not PillarRelations.Branch2And4Combined And Not PillarRelations.Branch4And6Combined And Not PillarRelations.Branch4And8Combined Then
            entryNumber += 1
            ' Example: PillarNames(4) = 寅 with TenGodCounts(3) and TenGodCounts(10) nonzero meets
            ' the first group. It still prints nothing if Branch4And8Combined is set.
            StarText += "　　" & entryNumber & "、命带德秀无冲破，主人赋性聪明，温厚和气。" & vbCrLf
        End If
    End Sub

    ''' <summary>
    ''' Writes to StarText. For each god, the 为喜用 entry needs its flag set, and the texts pair the
    ''' flags as SpareFlag13 with 正官, 14 with 偏官, 15 with 正印, 16 with 偏印, 17 with 比肩, 18 with 劫财, 19
    ''' with 食神, 20 with 伤官, 21 with 正财 and 22 with 偏财.
    ''' </summary>
    Public Sub AddGodUsageNotes()
        If FourPillarsChart.SpareFlag13 And FourPillarsChart.TenGodInStems(1) Then
            entryNumber += 1
            ' The 喜用 and 忌神 entries come in pairs in the order 正官, 偏官, 正印, 偏印, 比肩, 劫财, 食神, 伤官, 正财,
            ' 偏财, with other notes interleaved. One requires the flag set and the other requires
            ' it clear, so at most one entry of each pair prints.
            StarText += "　　" & entryNumber & "、正官为喜用，聪明有见识，行事知分寸而带有贵气，细心致密，朴素勤俭。（重点）" & vbCrLf
        End If
        ' The 为忌神 entry needs the flag clear and the tally at 7 or more. With the flag clear and
        ' the tally at 6 or less, neither entry prints for that god.
        If Not FourPillarsChart.SpareFlag13 And FourPillarsChart.TenGodInStems(1) And StemBranchRules.ElementTally43 >= 7 Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、正官为忌神，有骄傲刚愎的现象但临事又优柔寡断，或缺乏责任感，法纪观念淡薄。" & vbCrLf
        End If
        If FourPillarsChart.SpareFlag14 And FourPillarsChart.TenGodInStems(2) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、偏官为喜用，有狭义心，争斗性旺盛，决断力强，喜欢冒险，有志气，富进取心，言出必行，不善虚伪客套，勇于突破恶劣环境。（重点）" & vbCrLf
        End If
        If Not FourPillarsChart.SpareFlag14 And FourPillarsChart.TenGodInStems(2) And StemBranchRules.ElementTally42 >= 7 Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、偏官为忌神，喜欢酒色而好斗，而且个性急躁，容易和他人发生冲突，做事过度激进，使人难以容忍与谅解而树敌，所以知心朋友不多。" & vbCrLf
        End If
        ' SlotFlags(3) and SlotFlags(4) accompany the weak-self (身弱) texts throughout this module.
        ' SlotFlags(0) and SlotFlags(1) accompany the strong-self (身旺) ones.
        If (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) And FourPillarsChart.TenGodInStems(2) And Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、身弱偏官欠制化，为人自负，具报复心，容易以牙还牙而铸下大错，偏刚好斗，易入歧途，容易被人不当利用。" & vbCrLf
        End If
        If FourPillarsChart.SpareFlag15 And FourPillarsChart.TenGodInStems(7) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、正印为喜用，其人宅心仁厚，精神潇洒，心性善良，富人情味，知性敏锐，处世圆融，重视人格的内涵与高尚气质的培养，且对宗教与道德规范有敬仰与谨守的勇气。（重点）" & vbCrLf
        End If
        ' StemTenGodFlags row 0 is checked against PillarNames(1)/(2), row 1 against (3)/(4), and
        ' row 2 against (7)/(8). The day pair (5)/(6) is never tested. Only a stem whose polarity
        ' is "阳" counts.
        If FourPillarsChart.StemTenGodFlags(0, 2) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "墓" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(1)) = "阳" Or
            FourPillarsChart.StemTenGodFlags(1, 2) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "墓" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(3)) = "阳" Or
            FourPillarsChart.StemTenGodFlags(2, 2) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "墓" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(7)) = "阳" Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、七杀坐墓，外表有礼，然居官而傲，行为决策防止有人误导它途！" & vbCrLf
        End If
        ' Every 忌神 entry uses the threshold 7, but each god reads its own tally: 43 for 正官, 42 for
        ' 偏官, 44 for 正印, 41 for 偏印, 47 for 比肩, 49 for 劫财, 48 for 食神, 45 for 伤官, 46 for 正财 and 50
        ' for 偏财. Changing one field affects only that god's entry.
        If Not FourPillarsChart.SpareFlag15 And FourPillarsChart.TenGodInStems(7) And StemBranchRules.ElementTally44 >= 7 Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、正印为忌神，缺乏独立自主精神，有依赖心，有'稍微'的利己主义，易倾于吝啬，思想有点天真，常把事情想得过分美好，以致常常不能如其所愿，自尊心强，好面子。" & vbCrLf
        End If
        If FourPillarsChart.SpareFlag16 And FourPillarsChart.TenGodInStems(8) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、偏印为喜用，具有独创性的优秀才能，有奇特的领悟力与感受力，警觉性高，擅长偏业、旁谋，并有心得，并善于查言观色，心思细腻，精明干炼。（重点）" & vbCrLf
        End If
        If Not FourPillarsChart.SpareFlag16 And FourPillarsChart.TenGodInStems(8) And StemBranchRules.ElementTally41 >= 7 Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、偏印为忌神，做事精明干炼但缺乏持久的耐力，因此三心二意，喜走捷径，喜欢多学但很少精通。度量较小，有利己倾向，常常过高评价自己，与他人相处，有格格不入之感。 如能反省这些缺点，就会发挥上天所赋予的特殊奔放的才能，有可能在人生旅途中成大功，立大业。" & vbCrLf
        End If
        If FourPillarsChart.SpareFlag17 And FourPillarsChart.TenGodInStems(9) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、比肩为喜用，外表平凡却外虚内实，用心努力之人，善于比较选择，改良创办，意志坚定不易改变立场，与朋友交往重实质情谊。 一般而言比肩是象征意志坚定，自尊心强，分别是非，择善固执，坚守岗位，忍耐心很强，常能在逆境中完成心愿。（重点）" & vbCrLf
        End If
        If Not FourPillarsChart.SpareFlag17 And FourPillarsChart.TenGodInStems(9) And StemBranchRules.ElementTally47 >= 7 Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、比肩为忌神，大多乖僻寡和，独断独行，行事多以自我为中心，坚持己见，不容易妥协，所以有时很难与人和睦相处，很少有知心朋友，对待部属和亲人也比较严厉，不通人情，喜自我封闭。" & vbCrLf
        End If
        If FourPillarsChart.SpareFlag18 And FourPillarsChart.TenGodInStems(10) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、劫财为喜用，外缘好，口才很好，热忱直率豪爽，心思敏捷，善于见风转舵，临机应变，并主其人好义，顾盼自豪，有社交才华与创业雄心。（重点）" & vbCrLf
        End If
        If Not FourPillarsChart.SpareFlag18 And FourPillarsChart.TenGodInStems(10) And StemBranchRules.ElementTally49 >= 7 Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、劫财为忌神，神气高傲，鲁莽，性格执拗不认输，个性矛盾，具双重性格，对感情处理上，有苛对自己人，宽以待别人的现象，而导致家庭失和，应特别注意。" & vbCrLf
        End If
        If FourPillarsChart.SpareFlag19 And FourPillarsChart.TenGodInStems(4) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、食神为喜用，为人聪明，温厚恭良，流露出精英秀气，秉性温和，不善与人争执，有长者风度，有文人学士的气质，乐天知命，重视精神与物质的协调，具有感性，对文学、艺术、 宗教等有爱好的趋势。（重点）" & vbCrLf
        End If
        If Not FourPillarsChart.SpareFlag19 And FourPillarsChart.TenGodInStems(4) And StemBranchRules.ElementTally48 >= 7 Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、食神为忌神，虎头蛇尾现象的时候多，没有刻苦执着的毅力，依赖心稍微有点强，喜欢言过其实，对事物未来的发展趋势预见不足，有时理想与现实脱节，说得多而做得少，容易疲劳而倦怠，自我清高，顾影自怜。" & vbCrLf
        End If
        If FourPillarsChart.SpareFlag20 And FourPillarsChart.TenGodInStems(3) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、伤官为喜用，其人大多长相秀丽可爱，且多才多艺，口才极佳，聪明能干，敢做敢为，内心充满着活力与奋斗精神，故很容易在某一方面获得成功、荣誉与权威。（重点）" & vbCrLf
        End If
        If Not FourPillarsChart.SpareFlag20 And FourPillarsChart.TenGodInStems(3) And StemBranchRules.ElementTally45 >= 7 Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、伤官为忌神，常会对自己作过高评价，而有蔑视他人的趋势，任性而为，一意孤行，不愿受世俗礼法的拘束，而且兴趣太杂，博而不精，并且其人多放荡不羁，多傲气，很容易被人认为是一个狂傲乖张的人，且喜欢好管闲事而弄巧成拙。" & vbCrLf
        End If
        If FourPillarsChart.SpareFlag21 And FourPillarsChart.TenGodInStems(5) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、正财为喜用，主其人聪明诚实，行事节约不浪费，安守本分，做事一向小心谨慎，不做非份之想，珍惜金钱，重视生活保障，作事守信用。（重点）" & vbCrLf
        End If
        If Not FourPillarsChart.SpareFlag21 And FourPillarsChart.TenGodInStems(5) And StemBranchRules.ElementTally46 >= 7 Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、正财为忌神，有吝啬的趋势，魄力不足，生活略嫌刻板乏味，喜斤斤计较，太坚守原则，死板，凡事不懂得变通，因而引起无端的烦恼，令人觉得憨直老实。" & vbCrLf
        End If
        If FourPillarsChart.SpareFlag22 And FourPillarsChart.TenGodInStems(6) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、偏财为喜用，其人本性慷慨而有感情，口齿伶俐，有交际才华，有魄力，好活动，为人豪爽明朗，决断力强，富狭义性与风流心，对物质眼光敏锐，有经济手腕，个性明朗，外缘好，才能高，敏捷奇巧。（重点）" & vbCrLf
        End If
        If Not FourPillarsChart.SpareFlag22 And FourPillarsChart.TenGodInStems(6) And StemBranchRules.ElementTally50 >= 7 Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、偏财为忌神，其人是实用型范畴，受环境因素影响，喜欢听取表扬、表张、夸奖、乃至于奉承之类的话题，自己对事物的分析、推测、估价、评论见解非凡，但是，常常也有言过其实的地方或者时候。" & vbCrLf
        End If
        '枭印偏多
        If StemBranchRules.ElementTally21 >= 4 Then
            entryNumber += 1
            ' This tests Tally21 with a threshold of 4, not 7. The 偏印 忌神 entry reads Tally41
            ' instead, so this note is independent of SpareFlag16.
            StarText += "　　" & entryNumber & "、偏印多，灾多福薄，身体不好，小时奶少，不爱吃饭，人缘薄。" & vbCrLf
        End If
        ' Tally23 + Tally22 must be exactly 1, which the text calls 正官而不杂. Either of 0 or 2 fails.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And FourPillarsChart.BranchTenGodFlags(2, 1) And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 1 And
            (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) = "长" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) = "沐" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) = "临" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) = "冠" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) = "帝") Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、身旺当令，又座正官而不杂，行运用神吉照，行为端方。" & vbCrLf
        End If
        '官印同旺而相生
        If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(7) And (StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2) Or StemBranchRules.SlotFlags(3)) Then
            entryNumber += 1
            ' The gate accepts SlotFlags(1), (2) or (3). It is the only SlotFlags gate in this
            ' method that accepts (3) together with the middle flags.
            StarText += "　　" & entryNumber & "、官印相生，奉公守法，通情达理，重信用，守本分。能吃苦耐劳，行事光明磊落，名誉颇佳。言语有些木讷，但正直诚恳，不尚时髦，生活节俭保守。有领导能力，易得人尊敬。能在官场和公职中有所成就，且幼年温文乖巧，喜欢读书，不让父母操心。" & vbCrLf
        End If
        ' A chart reaching 4 here also meets the first test of the next-but-one entry, so both can
        ' print.
        If StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 4 And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、比劫为金或木特别多，进取心强，个性好斗，打人手重。（重点）" & vbCrLf
        End If
        '枭神夺食
        If FourPillarsChart.BranchTenGodFlags(1, 4) And (StemBranchRules.ElementTally41 >= 7 Or StemBranchRules.ElementTally21 >= 3) And FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInStems(8) Then
            entryNumber += 1
            ' The strength part passes on either Tally41 at 7 or more or Tally21 at 3 or more. 食神
            ' and 偏印 must both be in the stems, and BranchTenGodFlags(1, 4) must be set.
            StarText += "　　" & entryNumber & "、食神格带偏印，由于枭夺食神（福神），因此易遭不幸伤灾，性格也会变得较为薄情。" & vbCrLf
        End If
        ' Either the count test or PillarWeights(1) at 40 or more prints this entry.
        If StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 4 Or BaZiPatternDeterminer.PillarWeights(1) >= 40 Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、比劫多或旺而无制者，与六亲不和，异性缘差，好打抱不平，一生多不顺，只能帮人，得不到他人帮助，购买欲强，理财观念差，很难存住钱。固执己见，难于承认错误，善狡辩，常常自圆其说，无理辩三分（重点）。" & vbCrLf
        End If
        ' This needs TenGodStrengthFlags(2, 0) set, (3, 0) and (4, 0) both clear, and SlotFlags(4)
        ' set.
        If FourPillarsChart.TenGodStrengthFlags(2, 0) And Not FourPillarsChart.TenGodStrengthFlags(3, 0) And Not FourPillarsChart.TenGodStrengthFlags(4, 0) And StemBranchRules.SlotFlags(4) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、身弱杀强，行事偏激，具叛逆性，容易走极端，个性孤独。（重点）" & vbCrLf
        End If
        If FourPillarsChart.TenGodStrengthFlags(2, 0) And StarRules.YangBladeScore <> 0 And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then
            entryNumber += 1
            ' This and the previous entry both read TenGodStrengthFlags(2, 0), but their SlotFlags
            ' gates differ: (4) above, and (0), (1) or (2) here. Which one prints depends on the
            ' slot flags set.
            StarText += "　　" & entryNumber & "、身强杀旺带刃，作事果敢有魄力，嫉恶如仇而有威严，能有大发展。（重点）" & vbCrLf
        End If
        '食制七杀
        If FourPillarsChart.TenGodStrengthFlags(4, 0) And Not FourPillarsChart.TenGodStrengthFlags(2, 0) And Not FourPillarsChart.TenGodStrengthFlags(2, 1) And FourPillarsChart.TenGodInStems(2) Then
            entryNumber += 1
            ' 食制七杀 needs TenGodStrengthFlags(4, 0) set with both (2, 0) and (2, 1) clear. It
            ' therefore never prints alongside 身弱杀强 or 身强杀旺带刃, which both need (2, 0) set.
            StarText += "　　" & entryNumber & "、食制杀太过，个性外刚内怯，做事患得患失，狐疑不决，而无法完全发挥个人力量，可能成为一个经济拮据的学者。" & vbCrLf
        End If
        If StemBranchRules.ElementTally24 >= 4 Then
            entryNumber += 1
            ' The threshold of 4 applies to Tally24 alone. The 枭印重重 entry in AddPatternNotes adds
            ' Tally21 to Tally24 with the same threshold, so a Tally24 of 4 with a non-negative
            ' Tally21 prints both entries.
            StarText += "　　" & entryNumber & "、正印过多，受到母亲过多的照顾，而变成溺爱，因此，其人往往缺乏独立自主精神。有稍微利己主义，又有孤独僻。母亲健康不良，或是本人由于某种原因而不得不借用他人之手养大。本人子女缘薄。（重点）" & vbCrLf
        End If
        ' All three 枭 labels must match: ColumnLabels(2), PillarStems(2, 1) and PillarStems(3, 1).
        If LifeStageCalculator.ColumnLabels(2) = "枭" And LifeStageCalculator.PillarStems(2, 1) = "枭" And LifeStageCalculator.PillarStems(3, 1) = "枭" Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、日时偏印过多，其人晚年易陷于孤独寂寞，且子女缘薄。（重点）" & vbCrLf
        End If
        If StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29 <= 1 And StemBranchRules.SlotFlags(0) And StemBranchRules.ElementTally45 <= 8 And StemBranchRules.ElementTally48 <= 8 Then
            entryNumber += 1
            ' Tally27 plus Tally29 must be 1 or less, SlotFlags(0) set, and Tally45 and Tally48
            ' each 8 or less. Example: Tally27 = 1, Tally29 = 0 and Tally45 = 8 prints. Tally45 =
            ' 9 does not.
            StarText += "　　" & entryNumber & "、日主强，印比过重，而食伤太轻，其智慧才华局促在大脑里，无法顺利发挥出来，因而沉默寡言，本位心很强，自私心较重，很难和别人妥协。又因食伤弱而无法生财，当然一生劳碌奔波。如运用其刚毅不屈的个性，以及独立自主的决心，很可能创出一番事业来。（重点）" & vbCrLf
        End If
        If StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 <= 1 Then
            entryNumber += 1
            ' Example: Tally25 + Tally28 = 3, Tally23 + Tally22 = 1 and SlotFlags(1) set
            ' qualifies. A 官 sum of 2 fails, because only 1 or less passes.
            StarText += "　　" & entryNumber & "、身旺比劫多，因没有责任和管制，会顺着自己的个性我行我素；此种人要么沿着自己的主见在某一方面取得成就，要么放任自流"
            ' One entry is built in two steps. Both branches end with vbCrLf, so the entry always
            ' closes its line whatever the gender.
            If BaziChart.Gender2 = "男" Then
                StarText += "，浪荡不羁，易伤妻财。（重点）" & vbCrLf
            Else
                StarText += "。（重点）" & vbCrLf
            End If
        End If
        ' The reading is (Tally28 = 2 And Tally49 = 14) Or (Tally28 > 2 And Tally49 >= 8 And
        ' SlotFlags(0)). With Tally28 = 2, only a Tally49 of exactly 14 passes. With Tally28 = 3,
        ' any Tally49 from 8 up passes when SlotFlags(0) is set.
        If StemBranchRules.ElementTally28 = 2 And StemBranchRules.ElementTally49 = 14 Or StemBranchRules.ElementTally28 > 2 And StemBranchRules.ElementTally49 >= 8 And StemBranchRules.SlotFlags(0) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、身旺劫财旺盛，其人个性很强，自以为是，为人较为冷酷无情，虽然外貌和蔼可亲，好象能听从别人意见似的，其实内心并不如此，因此是一个双重个性的人，不宜从公职，不大可能和别人一起创业，不过如顺着自己的个性而作为技术人员、从军、情报间谍或发明等，就会无形之中培养出热忱，也将对事务的偏激观点有所改变。（重点）" & vbCrLf
        End If
        If FourPillarsChart.TenGodStrengthFlags(10, 0) And (FourPillarsChart.TenGodInStems(3) Or FourPillarsChart.TenGodInStems(4)) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、劫财旺盛，有食伤生财，会乐意帮助别人或关心他人，甚得人缘，但也需注意不要让人误解而滋生出其他事来。（重点）" & vbCrLf
        End If
        If FourPillarsChart.TenGodStrengthFlags(4, 0) And (StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2) Or StemBranchRules.SlotFlags(0)) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、身旺带健旺食神，有福禄，好饮食，财厚食丰，宽宏大量，一生优游自逸。" & vbCrLf
        End If
    End Sub

    ''' <summary>
    ''' Writes to StarText after the god-usage notes, continuing their numbering.
    ''' </summary>
    Public Sub AddPatternNotes()
        If StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29 >= 4 And (StemBranchRules.ElementTally45 >= 8 Or StemBranchRules.ElementTally48 >= 8) And (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) Then
            entryNumber += 1
            ' This inverts the 日主强 entry in AddGodUsageNotes. Here Tally27 + Tally29 must be 4 or
            ' more, with Tally45 or Tally48 at 8 or more, and SlotFlags(3) or (4) replaces
            ' SlotFlags(0).
            StarText += "　　" & entryNumber & "、食伤过重，喜怒哀乐易行于外，心中有话藏不住，作事喜欢高谈阔论，如果经营事业，往往会对事物的看法抱持过于乐观的态度而导致失败。（重点）" & vbCrLf
        End If
        If LifeStageCalculator.ColumnLabels(1) = "官" And FourPillarsChart.SpareFlag13 Then
            entryNumber += 1
            ' This shares SpareFlag13 with the 正官为喜用 entry but does not require TenGodInStems(1).
            ' It depends on the label in ColumnLabels(1) instead.
            StarText += "　　" & entryNumber & "、官现月柱且喜官，受父母痛爱，一生少劳苦，为人正直尽则，重信讲义，也主兄弟姐妹有功名。（重点）" & vbCrLf
        End If
        If StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 4 And (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) Then
            entryNumber += 1
            ' Tallies 26 and 30 together must reach 4, with SlotFlags(3) or (4) set. The 财损印 entry
            ' below uses the same sum with a threshold of 3, so a sum of 4 can print both when a 财
            ' god and an 印 god are in the stems.
            StarText += "　　" & entryNumber & "、财多身弱，想像力丰富，实践力不足。为人慷慨喜交际，注重生活享受，虚荣心强，对物质喜新厌旧。意志力不强，易受人左右。（重点）" & vbCrLf
        End If
        If (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And (StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(0)) And Not FourPillarsChart.TenGodStrengthFlags(5, 0) And Not FourPillarsChart.TenGodStrengthFlags(6, 0) Then
            entryNumber += 1
            ' This needs a strong self, SlotFlags(0) or (1), with 正财 or 偏财 in the stems but
            ' neither TenGodStrengthFlags(5, 0) nor (6, 0) set.
            StarText += "　　" & entryNumber & "、身强财弱，理财观念差，不重视金钱，钱财处理不佳。且进退拿捏失据，易因小失大。喜投机，野心大，好赌，但逢赌必输。（重点）" & vbCrLf
        End If
        If (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And (FourPillarsChart.TenGodInStems(7) Or FourPillarsChart.TenGodInStems(8)) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 3 And (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、财损印，为人聪明，但常常聪明反被聪明误。幻想多而实践力不足，行事乏魄力，缺责任心，尊严及面子常受打击。注重享受，逃避工作负担。不喜读书，书本无缘，读书不易专心，求学过程易有波折或停顿。" & vbCrLf
        End If
        If (FourPillarsChart.TenGodInStems(3) Or FourPillarsChart.TenGodInStems(4)) And Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29 >= 3 Then
            entryNumber += 1
            ' Unlike 食伤过重 above, this has no SlotFlags gate. It requires 食神 or 伤官 in the stems
            ' with neither 印 god present there, and a Tally27 + Tally29 of 3 is enough.
            StarText += "　　" & entryNumber & "、食伤过重而又无印星抑制，大多聪明傲物，藐视法令，自视不凡，稍带虚荣心，喜欢高谈阔论，不喜受拘束与管制，位居人上则苛克严厉，位居人下则目无法令。（重点）" & vbCrLf
        End If
        If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TenGodInBranches(5) Or FourPillarsChart.TenGodInBranches(6)) Then
            entryNumber += 1
            ' 伤官 and 正印 must be in the stems and no 财 god in the stems, while 正财 or 偏财 must appear
            ' in the branches. TenGodInBranches uses the same god indices as TenGodInStems.
            StarText += "　　" & entryNumber & "、伤官佩印，才华纵横，英华发外而知收敛。责任心重，爱面子。事业心重，肯上进，敢冲刺。" & vbCrLf
        End If
        If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.SpareFlag13 Then
            entryNumber += 1
            ' This requires SpareFlag13 set, and the 官杀混杂 entry below requires it clear, so those
            ' two never print together.
            StarText += "　　" & entryNumber & "、伤官见官，意志不坚，易消沉不振。多心机诡诈，且易判断错误，故行事常常多谋少遂。易犯口舌、官司。" & vbCrLf
        End If
        If StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 4 And StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 <= 2 And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) Then
            entryNumber += 1
            ' 印 tallies 24 and 21 must reach 4 or more, 比劫 tallies 25 and 28 must stay at 2 or
            ' less, and SlotFlags(0) or (1) must be set.
            StarText += "　　" & entryNumber & "、印多为病，有仁慈之心，心肠善，但个性较迟钝，动作欠灵敏，求安逸。心性郁闷不开朗，易悲观，自寻烦恼，常失眠，甚至心智不清，神经衰弱。社交能力差，事事客气，不易求人，重信用，爱面子，喜他人奉承，缺决断力。（重点）" & vbCrLf
        End If
        If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInStems(7) And FourPillarsChart.SpareFlag15 Then
            entryNumber += 1
            ' This reuses SpareFlag15, the 正印 usage flag, together with 偏官 and 正印 in the stems.
            StarText += "　　" & entryNumber & "、杀印相生，心直口快，倔强急燥，行事干净俐落，言而有信，行事积极，但不擅长交际应酬。讲义气，爱恨分明，不易忍气吞声，路见不平好管闲事。（重点）" & vbCrLf
        End If
        If (FourPillarsChart.TenGodInStems(3) Or FourPillarsChart.TenGodInStems(4)) And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、食伤生财，头脑聪明灵活，精巧能干，会做生意。长袖善舞。但因欲望强，不易满足，故而每天忙碌，追求实利。个性开朗，富正义感，豪爽好施，故人缘佳，异性缘亦佳。" & vbCrLf
        End If
        ' 正官 and 偏官 must both appear in the stems with SpareFlag13 clear. The flagged stem, row 0,
        ' 1 or 2, must also not combine with any of the other stem positions listed.
        If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(2) And Not FourPillarsChart.SpareFlag13 And
            ((FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 2)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(5)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(7)) Or
            (FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(1, 2)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(5)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(7)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) Or
            (FourPillarsChart.StemTenGodFlags(2, 1) Or FourPillarsChart.StemTenGodFlags(2, 2)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(7)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(7)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(5), BaziChart.PillarNames(7))) Then
            ' Example: StemTenGodFlags(1, 2) set, with PillarNames(3) combining with none of
            ' PillarNames(1), (5) or (7), satisfies the second alternative once both 官 gods are in
            ' the stems.
            entryNumber += 1
            StarText += "　　" & entryNumber & "、官杀混杂，性情不定，作事没主见，易受人左右，宗教信仰不坚定。" & vbCrLf
        End If
        If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodStrengthFlags(4, 0) And Not FourPillarsChart.SpareFlag14 Then
            entryNumber += 1
            ' This needs SpareFlag14 clear, the opposite of 偏官为喜用, together with
            ' TenGodStrengthFlags(4, 0) set and both 食神 and 偏官 in the stems.
            StarText += "　　" & entryNumber & "、食神制杀，口才好，说服力强，讲义气，判断明，智勇双全，求贵之造。年轻时若误入歧途，亦必浪子回头。个性有时稍嫌刚愎自用，但因有制，能收敛克己，做事知进退之机，能掌权。（重点）" & vbCrLf
        End If
        If FourPillarsChart.StemTenGodFlags(0, 7) And FourPillarsChart.SpareFlag15 Then
            entryNumber += 1
            ' StemTenGodFlags row 0 with column 7, 正印, combined with SpareFlag15. The entry text
            ' reads row 0 as the year pillar.
            StarText += "　　" & entryNumber & "、年柱正印且为喜用，大多生于富贵之家，读书学业佳，购买欲强，自尊心强，喜饰外表。" & vbCrLf
        End If
        ' PillarGanZhi(3) is compared as a full two-character day pillar, so the strings must
        ' match exactly.
        If (FourPillarsChart.PillarGanZhi(3) = "乙未" Or FourPillarsChart.PillarGanZhi(3) = "丙戌" Or FourPillarsChart.PillarGanZhi(3) = "辛丑" Or FourPillarsChart.PillarGanZhi(3) = "壬辰") And (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、身坐库地，一生多忧少乐，即使富贵也不免孤独，平时言少有理，心慈性慢。（重点）" & vbCrLf
        End If
        ' The indices follow branch order from 子 = 1 to 亥 = 12, as the texts show: 3, 6 and 9 here
        ' are 寅, 巳 and 申.
        If FourPillarsChart.TwelveStageCounts(3) <> 0 And FourPillarsChart.TwelveStageCounts(6) <> 0 And FourPillarsChart.TwelveStageCounts(9) <> 0 Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、命局有寅巳申三刑，出身普通人家，个性偏激，婚姻不顺，易遭不幸之灾。（重点）" & vbCrLf
        End If
        If FourPillarsChart.TwelveStageCounts(1) <> 0 And FourPillarsChart.TwelveStageCounts(4) <> 0 And FourPillarsChart.TwelveStageCounts(7) <> 0 Then
            entryNumber += 1
            ' Indices 1, 4 and 7 are 子, 卯 and 午, and all three must be present.
            StarText += "　　" & entryNumber & "、命局有子卯相刑，子午相冲，出身普通人家，易遭不幸之灾。（重点）" & vbCrLf
        End If
        If FourPillarsChart.TwelveStageCounts(2) <> 0 And FourPillarsChart.TwelveStageCounts(8) <> 0 And FourPillarsChart.TwelveStageCounts(11) <> 0 Then
            entryNumber += 1
            ' Indices 2, 8 and 11 are 丑, 未 and 戌, and all three must be present.
            StarText += "　　" & entryNumber & "、命局有丑戌未三刑，出身普通人家，持势猛进，易遭挫折，易成易败，且夫妻关系敌视。（重点）" & vbCrLf
        End If
        If FourPillarsChart.ElementTotals(2) >= 4 Then
            entryNumber += 1
            ' This test does not check the day stem, so any chart with ElementTotals(2) at 4 or
            ' more gets this note, whatever its day element.
            StarText += "　　" & entryNumber & "、命中水多，为人有智慧谋略。" & vbCrLf
        End If
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" Then
            entryNumber += 1
            ' This compares the month branch element with the day stem element and applies no
            ' score threshold, unlike the 至旺 tests.
            StarText += "　　" & entryNumber & "、火生巳午月，为人有威武之象。" & vbCrLf
        End If
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、金生申酉月，处事果断。" & vbCrLf
        End If
        ' The reading is (子 And 酉) Or (亥 And 酉), following the same index order.
        If FourPillarsChart.TwelveStageCounts(1) <> 0 And FourPillarsChart.TwelveStageCounts(10) <> 0 Or FourPillarsChart.TwelveStageCounts(12) <> 0 And FourPillarsChart.TwelveStageCounts(10) <> 0 Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、八字有酉亥或子酉，好饮酒。" & vbCrLf
        End If
        If FourPillarsChart.PillarGanZhi(3) = "戊寅" Or FourPillarsChart.PillarGanZhi(3) = "甲午" Or FourPillarsChart.PillarGanZhi(3) = "戊申" Or FourPillarsChart.PillarGanZhi(3) = "甲子" Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、日柱是戊寅、甲午、戊申、甲子，好饮酒。" & vbCrLf
        End If
        If (FourPillarsChart.TenGodCounts(9) <> 0 Or FourPillarsChart.TenGodCounts(10) <> 0) And (FourPillarsChart.TwelveStageCounts(8) <> 0 Or FourPillarsChart.TwelveStageCounts(11) <> 0) Then
            entryNumber += 1
            ' The three drinking entries are tested independently, so one chart can collect two or
            ' three of them, each with its own number.
            StarText += "　　" & entryNumber & "、天干有壬或癸，同时地支有未或戌，好饮酒。" & vbCrLf
        End If
        ' The three alternatives cover every way to split four branches into two clashing pairs.
        ' One clash alone does not print.
        If LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or
            LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), BaziChart.PillarNames(8)) Or
            LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、地支多冲，一生多动荡，很难稳定下来。（重点）" & vbCrLf
        End If
        If FourPillarsChart.TenGodCounts(1) <> 0 And FourPillarsChart.TenGodCounts(9) <> 0 And FourPillarsChart.TenGodCounts(10) <> 0 Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、天干有壬癸甲，家中有人或本人多心计。" & vbCrLf
        End If
        ' Any one of the four branches, 辰, 午, 酉 or 亥, appearing at least twice is enough.
        If FourPillarsChart.TwelveStageCounts(5) >= 2 Or FourPillarsChart.TwelveStageCounts(7) >= 2 Or FourPillarsChart.TwelveStageCounts(10) >= 2 Or FourPillarsChart.TwelveStageCounts(12) >= 2 Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、八字有自刑，平生多有刑克之事发生，易被一时不良的人所利用，而自己未必有自知自明。" & vbCrLf
        End If
        If FourPillarsChart.TenGodInBranches(3) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、地支隐藏伤官，执行法规、法纪、政策，既有刚强严厉的一面，也有软弱妥协隐秘之处。" & vbCrLf
        End If
        If FourPillarsChart.TenGodInBranches(4) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、地支隐藏食神，爱背地里评点他人，说别人的秘密，要防止因交往不慎重而泄露。" & vbCrLf
        End If
        If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) And Not FourPillarsChart.SpareFlag14 Then
            entryNumber += 1
            ' 偏官 must appear in both the stems and the branches, with SpareFlag14 clear.
            StarText += "　　" & entryNumber & "、明暗有杀，个性刚烈，言辞激昂慷慨，易当面对人表态或流露出内心所思所想，沉不住气，遇到突发事件欠冷静思考，很容易中他人圈套或激将之计。" & vbCrLf
        End If
        If FourPillarsChart.StemTenGodFlags(2, 6) Then
            entryNumber += 1
            ' StemTenGodFlags row 2 with column 6, 偏财. The entry text reads row 2 as the hour
            ' stem.
            StarText += "　　" & entryNumber & "、时上偏财，慷慨大方,好施舍，有同情心! " & vbCrLf
        End If
        If FourPillarsChart.TenGodInBranches(2) And FourPillarsChart.TenGodInBranches(4) Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、七杀有制，有实权而显威，机谋多，思维范围广！" & vbCrLf
        End If
        If FourPillarsChart.BranchTenGodFlags(1, 2) Or FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TenGodInBranches(1) Or FourPillarsChart.TenGodInBranches(2)) Then
            entryNumber += 1
            ' And binds tighter than Or, so BranchTenGodFlags(1, 2) alone prints this entry.
            ' Otherwise 偏官 in the stems plus 正官 or 偏官 in the branches is needed.
            StarText += "　　" & entryNumber & "、七杀旺，性暴冲动，豪爽中带有狡猾思维，言语会说风凉话；行为方面容易采取过激行动。" & vbCrLf
        End If
        If StemBranchRules.ElementTally21 + StemBranchRules.ElementTally24 >= 4 Then
            entryNumber += 1
            ' This overlaps with 正印过多 in AddGodUsageNotes and with 印多为病 above. All of them read
            ' Tally21 or Tally24 against a threshold of 4, so one chart can print all three.
            StarText += "　　" & entryNumber & "、枭印重重，性格内向，不够开朗，疑心重，从不轻易相信别人，朋友不多，即使有也多是知人知面不知心，然其人聪明多艺，兴趣广泛而不专，如无明确追求奋斗目标时，易产生多学少成的倾向。" & vbCrLf
        End If

        ' This prints only when 戌, index 11, appears three or more times.
        If FourPillarsChart.TwelveStageCounts(11) >= 3 Then
            entryNumber += 1
            StarText += "　　" & entryNumber & "、戌多好讼。" & vbCrLf
        End If
    End Sub
End Module
