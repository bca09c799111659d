''' <summary>
''' Builds the ancestry-and-parents section of a chart report as plain text. Each rule tests values
''' already held in BaziChart, FourPillarsChart, StemBranchRules, StarRules, PillarRelations,
''' LifeStageCalculator and BaZiPatternDeterminer, and when the rule holds it appends one numbered
''' line to ReportText. BuildInheritanceReport must run first, because it is the one place that
''' clears ReportText, ItemNumber and NoteFlags and writes the section heading.
''' AppendMotherAndFatherNotes, AppendParentDeathTimingNotes and AppendParentHealthNotes only add to
''' that text, and their item numbers carry on from where the previous sub stopped. Nothing here
''' computes chart data, so the other modules must already hold the current chart; rules are
''' independent except where NoteFlags stops later rules in AppendParentDeathTimingNotes from adding
''' a line. Visual Basic's And and Or do not short-circuit, so every function call named in a
''' condition runs even after an earlier term has settled the result.
''' </summary>
Module InheritanceAnalyzer
    ''' <summary>
    ''' Accumulated report text. Every item line starts with two full-width spaces, then the item
    ''' number, then the rule's text, and ends with vbCr &amp; vbLf. Only BuildInheritanceReport
    ''' empties it, so calling an Append sub without that reset adds to whatever text the last
    ''' report left behind.
    ''' </summary>
    Public ReportText As String
    ''' <summary>
    ''' Running item counter shared by all four subs. Each rule increments it before appending, so
    ''' the first item is 1, and numbering continues across sub calls instead of restarting. It is a
    ''' Short and is turned into text by the &amp; concatenation.
    ''' </summary>
    Private ItemNumber As Short
    ''' <summary>
    ''' Declared with upper bound 10, so it holds indexes 0 through 10. In this module only indexes
    ''' 1, 2 and 3 are ever set True, all inside AppendParentDeathTimingNotes, where they stop later
    ''' rules from adding a line that would conflict with one already written.
    ''' </summary>
    Private NoteFlags(10) As Boolean

    ''' <summary>
    ''' Starts a fresh section. It clears the shared state, writes the heading, and then runs the
    ''' first block of inheritance rules in a fixed order, which decides their item numbers.
    ''' </summary>
    Public Sub BuildInheritanceReport()
        ' Reset before anything is appended; without it, numbering would continue from the
        ' previous report.
        ItemNumber = 0
        ' Clears indexes 1 to 10 of NoteFlags, so AppendParentDeathTimingNotes starts with no
        ' suppression carried over from an earlier chart; index 0 is left as it is.
        For index As Short = 1 To 10
            NoteFlags(index) = False
        Next
        ' The only place in the module that empties the text.
        ReportText = ""
        ' The heading line has no item number and is appended before the counter is first used.
        ReportText += "八、祖业父母：（继先祖一脉真传 克勤克俭，教后人两行正路 唯读唯耕）" & vbCr & vbLf
        ' Two groups joined by And. The first picks the flag that matches the year stem's element
        ' (金 with SpareFlag23, 木 with 24, 水 with 25, 火 with 26, 土 with 27) and is true when that
        ' flag is set. The second does the same for the year branch, PillarNames(2). Example: year
        ' stem 木 with SpareFlag24 set and year branch 水 with SpareFlag25 clear gives True And
        ' False, so no item is added. An element string outside those five makes its group False.
        If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "金" And FourPillarsChart.SpareFlag23 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "木" And FourPillarsChart.SpareFlag24 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "水" And FourPillarsChart.SpareFlag25 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "火" And FourPillarsChart.SpareFlag26 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "土" And FourPillarsChart.SpareFlag27) And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "金" And FourPillarsChart.SpareFlag23 Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "木" And FourPillarsChart.SpareFlag24 Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "水" And FourPillarsChart.SpareFlag25 Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "火" And FourPillarsChart.SpareFlag26 Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "土" And FourPillarsChart.SpareFlag27) Then
            ' Every rule follows this shape: bump the counter, then append the line with the new
            ' number, so the number shown matches the order in which rules fire.
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、喜用神于年柱月柱多，祖上富贵兴隆，可得祖上遗产或因祖上关系受提拔，且多的祖父母爱护。" & vbCr & vbLf
        End If
        ' Same element-to-flag test as the rule above, but on the month stem, PillarNames(3), and
        ' the month branch, PillarNames(4).
        If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "金" And FourPillarsChart.SpareFlag23 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "木" And FourPillarsChart.SpareFlag24 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "水" And FourPillarsChart.SpareFlag25 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "火" And FourPillarsChart.SpareFlag26 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "土" And FourPillarsChart.SpareFlag27) And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" And FourPillarsChart.SpareFlag23 Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木" And FourPillarsChart.SpareFlag24 Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" And FourPillarsChart.SpareFlag25 Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" And FourPillarsChart.SpareFlag26 Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" And FourPillarsChart.SpareFlag27) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、喜用神集于月柱，父母多余荫，多助力。" & vbCr & vbLf
        End If
        ' A single flag from BaZiPatternDeterminer decides this rule. This rule and the next can
        ' both fire on one chart, which gives two items.
        If BaZiPatternDeterminer.HasTransformation Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、命局为化气格，有祖业继承。" & vbCr & vbLf
        End If
        ' Any one of the ten listed IsPillarFlag values fires the rule; the numbers 1 and 8 do not
        ' appear in the list.
        If BaZiPatternDeterminer.IsPillarFlag2 Or BaZiPatternDeterminer.IsPillarFlag3 Or BaZiPatternDeterminer.IsPillarFlag4 Or BaZiPatternDeterminer.IsPillarFlag5 Or BaZiPatternDeterminer.IsPillarFlag6 Or BaZiPatternDeterminer.IsPillarFlag7 Or BaZiPatternDeterminer.IsPillarFlag9 Or BaZiPatternDeterminer.IsPillarFlag10 Or BaZiPatternDeterminer.IsPillarFlag11 Or BaZiPatternDeterminer.IsPillarFlag12 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、命局为从格，有祖业继承。" & vbCr & vbLf
        End If
        ' All five parts must hold: PillarWeights(1) above 35, SpareFlag21 set, the year stem (row
        ' 0) holding god 5 or 6, neither god 9 nor god 10 in any stem, and the year branch holding
        ' god 3 or 4. A weight of exactly 35 fails.
        If BaZiPatternDeterminer.PillarWeights(1) > 35 And FourPillarsChart.SpareFlag21 And (FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(0, 6)) And Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And (FourPillarsChart.BranchTenGodFlags(0, 3) Or FourPillarsChart.BranchTenGodFlags(0, 4)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、身强，财星为喜用，现于年干无破，有祖业继承。" & vbCr & vbLf
        End If
        ' Needs PillarWeights(1) below 18, the year stem holding god 7, and no god 5 or 6 in any
        ' stem. The year branch must also hold god 1, 2, 7 or 8.
        If BaZiPatternDeterminer.PillarWeights(1) < 18 And FourPillarsChart.SpareFlag15 And FourPillarsChart.StemTenGodFlags(0, 7) And Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.BranchTenGodFlags(0, 1) Or FourPillarsChart.BranchTenGodFlags(0, 2) Or FourPillarsChart.BranchTenGodFlags(0, 7) Or FourPillarsChart.BranchTenGodFlags(0, 8)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、身弱，正印现于年干无破，有祖业继承。" & vbCr & vbLf
        End If
        ' The weight threshold here is 30, lower than the 35 used two rules above, so a weight
        ' from 31 to 35 can reach this rule but not that one. The three relation flags all involve
        ' branch 4, and any one of them blocks the item.
        If BaZiPatternDeterminer.PillarWeights(1) > 30 And FourPillarsChart.SpareFlag21 And (FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(0, 6)) And Not PillarRelations.Branch2And4Combined And Not PillarRelations.Branch4And6Combined And Not PillarRelations.Branch4And8Combined Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、身强，财星现于月支无破，有祖业继承。" & vbCr & vbLf
        End If
        ' Both SpareFlag21 and SpareFlag13 must be clear. Each of the four year and month slots
        ' (stem rows 0 and 1, branch rows 0 and 1) must then hold god 1, 2, 5 or 6, and one slot
        ' without any of them stops the item.
        If BaZiPatternDeterminer.PillarWeights(1) < 18 And Not FourPillarsChart.SpareFlag21 And Not FourPillarsChart.SpareFlag13 And (FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 2) Or FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(0, 6)) And (FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(1, 2) Or FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6)) And (FourPillarsChart.BranchTenGodFlags(0, 1) Or FourPillarsChart.BranchTenGodFlags(0, 2) Or FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(0, 6)) And (FourPillarsChart.BranchTenGodFlags(1, 1) Or FourPillarsChart.BranchTenGodFlags(1, 2) Or FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、身弱，财或官现于年月柱，难以继承祖业或祖业少。" & vbCr & vbLf
        End If
        ' A True in any of these four entries skips the item. The rule after next reads the same
        ' four entries but needs only one of them to be False, not all.
        If Not LifeStageCalculator.ColumnFlags(0) And Not LifeStageCalculator.ColumnFlags(1) And Not LifeStageCalculator.BranchGodPresent(0) And Not LifeStageCalculator.BranchGodPresent(1) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年月两柱均为忌神，难以继承祖业或祖业少。" & vbCr & vbLf
        End If
        ' PillarWeights(1) must exceed 48, the highest weight threshold in this sub, and all four
        ' year and month slots must hold god 9 or 10.
        If BaZiPatternDeterminer.PillarWeights(1) > 48 And (FourPillarsChart.StemTenGodFlags(0, 9) Or FourPillarsChart.StemTenGodFlags(0, 10)) And (FourPillarsChart.StemTenGodFlags(1, 9) Or FourPillarsChart.StemTenGodFlags(1, 10)) And (FourPillarsChart.BranchTenGodFlags(0, 9) Or FourPillarsChart.BranchTenGodFlags(0, 10)) And (FourPillarsChart.BranchTenGodFlags(1, 9) Or FourPillarsChart.BranchTenGodFlags(1, 10)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、身强而比劫聚集于年月两柱，难以继承祖业或祖业少。" & vbCr & vbLf
        End If
        ' ColumnFlags(2), BranchGodPresent(2) and BranchGodPresent(3) must be True. The tail in
        ' parentheses is met by any one False among the four year and month entries, so the item
        ' is skipped only when all four of those are True.
        If LifeStageCalculator.ColumnFlags(2) And LifeStageCalculator.BranchGodPresent(2) And LifeStageCalculator.BranchGodPresent(3) And (Not LifeStageCalculator.ColumnFlags(0) Or Not LifeStageCalculator.ColumnFlags(1) Or Not LifeStageCalculator.BranchGodPresent(0) Or Not LifeStageCalculator.BranchGodPresent(1)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、喜用神集中于日时两柱，难以继承祖业或祖业少。" & vbCr & vbLf
        End If
        ' Four alternatives, one for each year or month slot that holds god 5 or 6. Each pairs
        ' that slot with god 4 in one of the other three year and month slots. Example: year stem
        ' god 5 with month branch god 4 matches the first alternative. Whichever alternative
        ' matches, SpareFlag21 and SpareFlag19 must both be set.
        If ((FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(0, 6)) And (FourPillarsChart.StemTenGodFlags(1, 4) Or FourPillarsChart.BranchTenGodFlags(0, 4) Or FourPillarsChart.BranchTenGodFlags(1, 4)) Or (FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6)) And (FourPillarsChart.StemTenGodFlags(0, 4) Or FourPillarsChart.BranchTenGodFlags(0, 4) Or FourPillarsChart.BranchTenGodFlags(1, 4)) Or (FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(0, 6)) And (FourPillarsChart.StemTenGodFlags(1, 4) Or FourPillarsChart.StemTenGodFlags(0, 4) Or FourPillarsChart.BranchTenGodFlags(1, 4)) Or (FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6)) And (FourPillarsChart.StemTenGodFlags(1, 4) Or FourPillarsChart.BranchTenGodFlags(0, 4) Or FourPillarsChart.StemTenGodFlags(0, 4))) And FourPillarsChart.SpareFlag21 And FourPillarsChart.SpareFlag19 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、财食在岁月上，祖业丰隆。" & vbCr & vbLf
        End If
        ' Same four-way slot pairing as the rule above, with god 1 in place of god 4. Instead of
        ' the two spare flags it needs ElementTally29 plus ElementTally21 to be non-zero; for
        ' example, 0 + 1 passes and 0 + 0 fails.
        If ((FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(0, 6)) And (FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.BranchTenGodFlags(0, 1) Or FourPillarsChart.BranchTenGodFlags(1, 1)) Or (FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6)) And (FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.BranchTenGodFlags(0, 1) Or FourPillarsChart.BranchTenGodFlags(1, 1)) Or (FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(0, 6)) And (FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.BranchTenGodFlags(1, 1)) Or (FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6)) And (FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.BranchTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 1))) And StemBranchRules.ElementTally29 + StemBranchRules.ElementTally21 <> 0 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年月财官有助，必受祖上产业、手艺、技术、思维方式之影响。" & vbCr & vbLf
        End If
        ' Year stem holding god 1 and month stem holding god 7; the reverse order is not tested.
        If FourPillarsChart.StemTenGodFlags(0, 1) And FourPillarsChart.StemTenGodFlags(1, 7) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年月官印相生，得现存祖业，或受到祖宗传统影响、家风熏陶。" & vbCr & vbLf
        End If
        ' The year stem element must equal the year branch element, and PillarIndex must lie in
        ' the closed range 10 to 50: 10 and 50 pass, 9 and 51 fail.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) And BaZiPatternDeterminer.PillarIndex >= 10 And BaZiPatternDeterminer.PillarIndex <= 50 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年干坐帝旺临官之地，祖上富贵。" & vbCr & vbLf
        End If
        ' With no extra parentheses this reads as (any overcoming set And NobleCount > 0) Or
        ' (any weakening set And ElementTally23 > 0). Each group's four calls pair the day stem
        ' with every way to pick three of the four branches.
        If (FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) Or FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8))) And StarRules.NobleCount > 0 Or (FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8))) And StemBranchRules.ElementTally23 > 0 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年月日合贵或马，印无伤，祖上荣华富贵。" & vbCr & vbLf
        End If
        ' Both flags must be set; no ten-god position is checked.
        If FourPillarsChart.SpareFlag15 And FourPillarsChart.SpareFlag17 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、日主弱，用神为正印或比肩帮扶者，主得母亲或兄妹之宠爱。" & vbCr & vbLf
        End If
        ' Year stem god 8 with SpareFlag16 set. Two later rules handle the same god with the flag
        ' clear, so for god 8 on the year stem either this item appears or those two do.
        If FourPillarsChart.StemTenGodFlags(0, 8) And FourPillarsChart.SpareFlag16 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年坐枭为用神，主得余荫或家门遗训。" & vbCr & vbLf
        End If
        ' Year stem god 3 with SpareFlag20 set; a later rule covers the case where the flag is
        ' clear.
        If FourPillarsChart.StemTenGodFlags(0, 3) And FourPillarsChart.SpareFlag20 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年坐伤为用神，主得余荫或遗产。" & vbCr & vbLf
        End If
        ' Reads column 2 of TenGodStrengthFlags for gods 3 and 7; later rules read columns 0 and 1
        ' of the same array for other gods.
        If FourPillarsChart.TenGodStrengthFlags(3, 2) And FourPillarsChart.TenGodStrengthFlags(7, 2) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、柱中伤印，破祖离家；倘在死绝之地，丢官失职。" & vbCr & vbLf
        End If
        ' Either relation that involves branch 4 fires the item; Branch4And8Combined is not part
        ' of this test.
        If PillarRelations.Branch2And4Combined Or PillarRelations.Branch4And6Combined Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、提纲受冲，得父母福荫少。" & vbCr & vbLf
        End If
        ' Needs god 2 in any stem and a YangBladeScore above zero; a score of zero or below skips
        ' the item.
        If FourPillarsChart.TenGodInStems(2) And StarRules.YangBladeScore > 0 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、羊刃七杀夺财化鬼，破祖立他乡。" & vbCr & vbLf
        End If
        ' IsStemControlling is called with the hour stem as its first argument both times, once
        ' against the day stem and once against the month stem, and both calls must be True.
        If LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(7), BaziChart.PillarNames(5)) And LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(7), BaziChart.PillarNames(3)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、时伤日月，家财自破。" & vbCr & vbLf
        End If
        ' Gods 8 and 10 must both appear in the stems, together with a YangBladeScore above zero.
        If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInStems(10) And StarRules.YangBladeScore > 0 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、偏印劫刃，出祖离家。" & vbCr & vbLf
        End If
        ' Exact string match on the day and hour branches, in either order. And binds tighter than
        ' Or, so each pairing is tested as one unit.
        If BaziChart.PillarNames(6) = "辰" And BaziChart.PillarNames(8) = "戌" Or BaziChart.PillarNames(6) = "戌" And BaziChart.PillarNames(8) = "辰" Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、日时辰戌两相冲，背井离乡。" & vbCr & vbLf
        End If
        ' Has exactly the same condition as a later rule that writes a different line, so whenever
        ' this rule fires that one fires too, and one chart feature gives two items.
        If FourPillarsChart.StemTenGodFlags(0, 8) And Not FourPillarsChart.SpareFlag16 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、枭居年位，破祖离宗。" & vbCr & vbLf
        End If
        ' Needs SlotFlags(3) or SlotFlags(4), with IsYangBlade tested for the day stem against the
        ' year branch.
        If (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) And StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、日主弱，年坐羊刃，主得双亲祖荫，但对父母不免稍有刑克。" & vbCr & vbLf
        End If
        ' Fires when the month branch string is identical to the year branch string.
        If BaziChart.PillarNames(4) = BaziChart.PillarNames(2) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、月支年同无祖业，不是财被劫夺就是身弱挑不起财，所以难以获得祖业。" & vbCr & vbLf
        End If
        ' Female chart only. Needs SlotFlags(3) or SlotFlags(4), either ElementTally46 or
        ' ElementTally50 above 8, and ElementTally43 above 8; a tally of exactly 8 fails each of
        ' these tests.
        If BaziChart.Gender2 = "女" And (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) And StemBranchRules.ElementTally43 > 8 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、日休财官旺，夫家旺而祖业失。" & vbCr & vbLf
        End If
        ' Needs SlotFlags(0) or SlotFlags(1), and the four tallies 26, 30, 29 and 21 must total
        ' exactly 0.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 + StemBranchRules.ElementTally29 + StemBranchRules.ElementTally21 = 0 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、日旺无依，离祖迁居。" & vbCr & vbLf
        End If
        ' Each day-stem prosperity check on one branch is paired with relation flags that name
        ' that branch: year with 2And4, month with 2And4 or 4And6, day with 6And8 or 4And6, hour
        ' with 6And8. The flags 2And6, 2And8 and 4And8 take no part.
        If StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) And PillarRelations.Branch2And4Combined Or StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch4And6Combined) Or StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And (PillarRelations.Branch6And8Combined Or PillarRelations.Branch4And6Combined) Or StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And PillarRelations.Branch6And8Combined Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、禄被冲破，别祖离乡。" & vbCr & vbLf
        End If
        ' Uses the same slot test as the female-chart rule above, but needs tally 46 and tally 50
        ' both below 8 and has no gender check.
        If (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) And StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、身财俱弱，难守家业。" & vbCr & vbLf
        End If
        ' Needs a day stem of element 土 and a month branch that is 火 by element or is one of the
        ' two listed branch strings. ElementTotals(3) plus ElementTotals(4) must be at least 6,
        ' ElementTotals(2) at most 1, and TwelveStageCounts(2) plus TwelveStageCounts(5) must be
        ' zero. Example: totals of 4 and 2 with ElementTotals(2) = 1 pass when both counts are 0.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "未") And FourPillarsChart.ElementTotals(3) + FourPillarsChart.ElementTotals(4) >= 6 And FourPillarsChart.ElementTotals(2) <= 1 And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) = 0 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、土燥水渴，破祖离乡之人。" & vbCr & vbLf
        End If
        ' Needs a day stem of element 土, a month branch of element 木, ElementTotals(1) of at least
        ' 4 and ElementTotals(4) of at most 2.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木" And FourPillarsChart.ElementTotals(1) >= 4 And FourPillarsChart.ElementTotals(4) <= 2 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、木重土轻，终漂荡。" & vbCr & vbLf
        End If
        ' Same two-string test on the day and hour branches as the earlier one, with a different
        ' pair of branch strings.
        If BaziChart.PillarNames(6) = "卯" And BaziChart.PillarNames(8) = "酉" Or BaziChart.PillarNames(6) = "酉" And BaziChart.PillarNames(8) = "卯" Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、日时卯酉相冲，终生迁移。" & vbCr & vbLf
        End If
        ' All twelve listed year and month flags must be clear. After that, one of three pairings
        ' must hold: hour stem 5 or 6 with day or hour branch 1, day branch 5 or 6 with hour
        ' branch or hour stem 1, or hour branch 5 or 6 with day branch or hour stem 1.
        If Not FourPillarsChart.StemTenGodFlags(0, 5) And Not FourPillarsChart.StemTenGodFlags(0, 6) And Not FourPillarsChart.StemTenGodFlags(1, 5) And Not FourPillarsChart.StemTenGodFlags(1, 6) And Not FourPillarsChart.BranchTenGodFlags(0, 5) And Not FourPillarsChart.BranchTenGodFlags(0, 6) And Not FourPillarsChart.BranchTenGodFlags(1, 5) And Not FourPillarsChart.BranchTenGodFlags(1, 6) And Not FourPillarsChart.StemTenGodFlags(0, 1) And Not FourPillarsChart.StemTenGodFlags(1, 1) And Not FourPillarsChart.BranchTenGodFlags(0, 1) And Not FourPillarsChart.BranchTenGodFlags(1, 1) And ((FourPillarsChart.StemTenGodFlags(2, 5) Or FourPillarsChart.StemTenGodFlags(2, 6)) And (FourPillarsChart.BranchTenGodFlags(2, 1) Or FourPillarsChart.BranchTenGodFlags(3, 1)) Or (FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.BranchTenGodFlags(2, 6)) And (FourPillarsChart.BranchTenGodFlags(3, 1) Or FourPillarsChart.StemTenGodFlags(2, 1)) Or (FourPillarsChart.BranchTenGodFlags(3, 5) Or FourPillarsChart.BranchTenGodFlags(3, 6)) And (FourPillarsChart.BranchTenGodFlags(2, 1) Or FourPillarsChart.StemTenGodFlags(2, 1))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年月无财官，日时有财官，自我奋斗成家立业。" & vbCr & vbLf
        End If
        ' Hour stem (row 2) holding god 8 is enough on its own.
        If FourPillarsChart.StemTenGodFlags(2, 8) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、枭居子位，破祖业。" & vbCr & vbLf
        End If
        ' Needs Branch2And6Combined and IsBranchCompoundSetReversed with the day branch first and
        ' the year branch second. AppendMotherAndFatherNotes repeats this exact test with the two
        ' operands of And swapped, so both items appear together.
        If PillarRelations.Branch2And6Combined And LifeStageCalculator.IsBranchCompoundSetReversed(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、日柱冲克年柱，不靠祖业。" & vbCr & vbLf
        End If
        ' Needs year branch god 5 or 6, tallies 46 and 50 at most 8 each, and tallies 25 and 28
        ' summing to 3 or more.
        If (FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(0, 6)) And StemBranchRules.ElementTally46 <= 8 And StemBranchRules.ElementTally50 <= 8 And StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年支财弱而比劫重重劫夺，主不得祖业。" & vbCr & vbLf
        End If
        ' Two alternatives. The first pairs a year-month stem combination with Branch2And4Harmed.
        ' The second makes the same kind of check against the fetal pillar: FetalPillars(0) goes
        ' to the stem combination test with the year stem, FetalPillars(1) goes to the branch
        ' six-combination test with the year branch, and both must hold.
        If LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) And PillarRelations.Branch2And4Harmed Or LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.FetalPillars(0)) And LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(2), BaziChart.FetalPillars(1)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年月天合地合或年与胎元天合地合，主祖辈贫穷，依靠外人而立业。" & vbCr & vbLf
        End If
        ' A year stem that combines with the day stem needs Branch2And6Harmed; one that combines
        ' with the hour stem needs Branch2And8Harmed.
        If LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(5)) And PillarRelations.Branch2And6Harmed Or LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(7)) And PillarRelations.Branch2And8Harmed Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年柱天干与日柱或时柱天干相合，难得祖业，自己安家立业。" & vbCr & vbLf
        End If
        ' Each branch row is paired only with the relation flags that involve its own branch: year
        ' with 2And4, 2And6 and 2And8, month with 2And4, 4And6 and 4And8, day with 2And6, 4And6
        ' and 6And8.
        If FourPillarsChart.BranchTenGodFlags(0, 7) And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch2And6Combined Or PillarRelations.Branch2And8Combined) Or FourPillarsChart.BranchTenGodFlags(1, 7) And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch4And8Combined) Or FourPillarsChart.BranchTenGodFlags(2, 7) And (PillarRelations.Branch2And6Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch6And8Combined) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印逢冲，主克母亲，难得祖业。" & vbCr & vbLf
        End If
        ' Each stem row is matched to its own pillar's branch row: stem row 0 with branch row 0,
        ' row 1 with row 1, and stem row 2 with branch row 3. Elsewhere in this module stem row 2
        ' also goes with the hour pillar, PillarNames(7) and PillarNames(8).
        If (FourPillarsChart.StemTenGodFlags(0, 7) And FourPillarsChart.BranchTenGodFlags(0, 1)) Or (FourPillarsChart.StemTenGodFlags(1, 7) And FourPillarsChart.BranchTenGodFlags(1, 1)) Or (FourPillarsChart.StemTenGodFlags(2, 7) And FourPillarsChart.BranchTenGodFlags(3, 1)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印坐正官，多生于富贵家中，漂亮。" & vbCr & vbLf
        End If
        ' Needs god 5 or 6 on the year stem with both SpareFlag21 and SpareFlag22 clear; either
        ' flag being set skips the item.
        If (FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(0, 6)) And Not FourPillarsChart.SpareFlag21 And Not FourPillarsChart.SpareFlag22 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年坐财而为忌神，主不得余荫或遗产。" & vbCr & vbLf
        End If
        ' Counterpart of a later rule that needs SpareFlag19 set, so whenever the year stem holds
        ' god 4 exactly one of the two fires.
        If FourPillarsChart.StemTenGodFlags(0, 4) And Not FourPillarsChart.SpareFlag19 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年坐食而为忌神，主不得余荫或遗产。" & vbCr & vbLf
        End If
        ' Has the same condition as an earlier rule in this sub, so both lines are added together.
        If FourPillarsChart.StemTenGodFlags(0, 8) And Not FourPillarsChart.SpareFlag16 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年坐枭而为忌神，主不得余荫或遗产。" & vbCr & vbLf
        End If
        ' Counterpart of the earlier rule for year stem god 3 that needs SpareFlag20 set.
        If FourPillarsChart.StemTenGodFlags(0, 3) And Not FourPillarsChart.SpareFlag20 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年坐伤而为忌神，主不得余荫或遗产。" & vbCr & vbLf
        End If
        ' The year stem must control the month stem in that call order, and the year and month
        ' branches must clash. AppendParentDeathTimingNotes has a wider form of this test that
        ' also accepts the month stem controlling the year stem.
        If LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、四柱犯天克地冲，祖业破败，父亲出外闯天下谋生。" & vbCr & vbLf
        End If
        ' Year stem god 2 with SpareFlag14 clear.
        If FourPillarsChart.StemTenGodFlags(0, 2) And Not FourPillarsChart.SpareFlag14 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年上七杀为忌神，祖上贫寒。" & vbCr & vbLf
        End If
        ' Has no other condition, so any chart with god 9 or 10 on the year stem gets this item.
        If FourPillarsChart.StemTenGodFlags(0, 9) Or FourPillarsChart.StemTenGodFlags(0, 10) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年上比劫，破祖业，家境贫，喜独立分家。" & vbCr & vbLf
        End If
        If FourPillarsChart.StemTenGodFlags(0, 8) And FourPillarsChart.BranchTenGodFlags(0, 8) Or FourPillarsChart.StemTenGodFlags(1, 8) And FourPillarsChart.BranchTenGodFlags(1, 8) Or FourPillarsChart.StemTenGodFlags(2, 8) And FourPillarsChart.BranchTenGodFlags(3, 8) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、干支皆偏印，离祖谋生，易招盗贼。" & vbCr & vbLf
        End If
        ' And binds tighter than Or, so this reads as (year stem god 5 or 6 with strength flags
        ' (5, 2) and (6, 2)) or (year branch god 9 or 10 with Branch2And4Combined).
        If ((FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(0, 6)) And FourPillarsChart.TenGodStrengthFlags(5, 2) And FourPillarsChart.TenGodStrengthFlags(6, 2)) Or (FourPillarsChart.BranchTenGodFlags(0, 9) Or FourPillarsChart.BranchTenGodFlags(0, 10)) And PillarRelations.Branch2And4Combined Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年上财不旺或临官比劫或受冲，祖业艰难。" & vbCr & vbLf
        End If
        If FourPillarsChart.StemTenGodFlags(0, 4) And FourPillarsChart.SpareFlag19 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年柱食神，受祖上福荫，事业可发展，平安福禄。" & vbCr & vbLf
        End If
        ' Needs year stem god 5 (god 6 is not accepted), SlotFlags(0) or SlotFlags(1), and
        ' strength flag (5, 0).
        If FourPillarsChart.StemTenGodFlags(0, 5) And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And FourPillarsChart.TenGodStrengthFlags(5, 0) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年柱正财，日旺，祖上富有。" & vbCr & vbLf
        End If
        ' Together with the next rule, this splits charts with year stem god 2 on whether god 3 or
        ' god 4 appears in any stem. This rule needs neither, plus SlotFlags(3) or SlotFlags(4),
        ' while the next needs at least one, so the two never both fire.
        If FourPillarsChart.StemTenGodFlags(0, 2) And (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) And Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年柱偏官，身弱无制，表示出生在贫寒家庭。" & vbCr & vbLf
        End If
        If FourPillarsChart.StemTenGodFlags(0, 2) And (FourPillarsChart.TenGodInStems(3) Or FourPillarsChart.TenGodInStems(4)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年柱偏官有制，多出生军人武职世家。" & vbCr & vbLf
        End If
        ' Four IsNoblemanBranch calls, with the year or day stem as the first argument and the
        ' year or month branch as the second; any True fires the rule.
        If StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) Or StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) Or StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), BaziChart.PillarNames(4)) Or StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年上或月上遇贵人，双亲貌秀而文雅。" & vbCr & vbLf
        End If
        ' The first call stands alone, so the day-branch horse test on the year branch is enough
        ' by itself. The month-branch calls count only with month stem god 7, and the hour-branch
        ' calls only with hour stem god 7.
        If StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) Or FourPillarsChart.StemTenGodFlags(1, 7) And (StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(4))) Or FourPillarsChart.StemTenGodFlags(2, 7) And (StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年柱或正印坐驿马，祖父或父母多外出经营。" & vbCr & vbLf
        End If
        ' IsStudyHall gets the day stem and the year pillar's stem and branch as separate strings,
        ' and the year stem must also hold god 7. The next rule is the same with IsAcademyHall.
        If StarRules.IsStudyHall(BaziChart.PillarNames(5), BaziChart.PillarNames(1), BaziChart.PillarNames(2)) And FourPillarsChart.StemTenGodFlags(0, 7) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年柱见印，学堂，主父母慈善，祖上和父母必为书香之家。" & vbCr & vbLf
        End If
        If StarRules.IsAcademyHall(BaziChart.PillarNames(5), BaziChart.PillarNames(1), BaziChart.PillarNames(2)) And FourPillarsChart.StemTenGodFlags(0, 7) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年柱见印，词馆，主父母慈善，祖上和父母必为书香之家。" & vbCr & vbLf
        End If
        ' The month branch is the first argument to every virtue call here. Heavenly virtue is
        ' tested against the year stem or the year branch, and monthly virtue against the year
        ' stem only.
        If StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(1)) Or StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(2)) Or StarRules.IsMonthlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(1)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年临天月二德，父母心慈而祥，行善积德之人，出身德望之家。" & vbCr & vbLf
        End If
        ' Year stem god 4 with ElementTally21 exactly zero.
        If FourPillarsChart.StemTenGodFlags(0, 4) And StemBranchRules.ElementTally21 = 0 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年逢食神而无枭，父母身肥体壮，性格诚实。" & vbCr & vbLf
        End If
        ' The year stem and year branch must hold gods 4 and 1, in either order.
        If FourPillarsChart.StemTenGodFlags(0, 4) And FourPillarsChart.BranchTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 1) And FourPillarsChart.BranchTenGodFlags(0, 4) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年临正印官星，父母文高官显。" & vbCr & vbLf
        End If
        ' Needs year branch god 1 and IsGeneralStar with the year branch first and the day branch
        ' second. AppendMotherAndFatherNotes calls IsGeneralStar with the two branches the other
        ' way round.
        If FourPillarsChart.BranchTenGodFlags(0, 1) And StarRules.IsGeneralStar(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年支官星遇将星，双亲贵显忠厚。" & vbCr & vbLf
        End If
        ' Needs year branch god 5 or 6, a nobleman match from the year or day stem, a year branch
        ' element other than 土, and SpareFlag21 set.
        If (FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(0, 6)) And (StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) Or StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(2))) And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) <> "土" And FourPillarsChart.SpareFlag21 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年支财星得禄得贵，主双亲荣华富贵。" & vbCr & vbLf
        End If
        ' The day-stem prosperity test and the year-stem nobleman test must both hold on the year
        ' branch.
        If StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) And StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年支为禄，且年支为年干贵人，谓得贵得禄，主双亲富豪。" & vbCr & vbLf
        End If
        ' Like the horse rule above: the day branch's peach-blossom test on the year branch stands
        ' alone, while the tests on the month, day and hour branches need god 7 on that branch's
        ' own row (1, 2 or 3). For the day branch, only the year branch is used as reference.
        If StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) Or FourPillarsChart.BranchTenGodFlags(1, 7) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) Or FourPillarsChart.BranchTenGodFlags(2, 7) And StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) Or FourPillarsChart.BranchTenGodFlags(3, 7) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年支或正印临桃花，母亲貌美聪慧。" & vbCr & vbLf
        End If
        ' Day-stem prosperity on the year branch, with god 6 on the hour stem (row 2).
        If StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) And FourPillarsChart.StemTenGodFlags(2, 6) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、偏财归禄，父必峥嵘。" & vbCr & vbLf
        End If
        ' Needs day branch god 5 or 6, hour stem or hour branch god 10, and SpareFlag18 clear.
        If (FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.BranchTenGodFlags(2, 6)) And (FourPillarsChart.StemTenGodFlags(2, 10) Or FourPillarsChart.BranchTenGodFlags(3, 10)) And Not FourPillarsChart.SpareFlag18 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、日值财，时为劫，父兴子败。" & vbCr & vbLf
        End If
        ' Column 0 of TenGodStrengthFlags for god 6 is enough; no position is tested.
        If FourPillarsChart.TenGodStrengthFlags(6, 0) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、柱中偏财遇旺地，父亲大多都长寿。" & vbCr & vbLf
        End If
        ' The year branch picks which TwelveStageCounts entry is read, one index per three-branch
        ' group: 11, 8, 5 or 2. That count must be exactly 2. Example: year branch 申 with
        ' TwelveStageCounts(11) = 2 fires; a count of 1 or 3 does not, and a count of 2 at index 8
        ' has no effect for 申.
        If (BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(2) = "辰") And FourPillarsChart.TwelveStageCounts(11) = 2 Or (BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "丑") And FourPillarsChart.TwelveStageCounts(8) = 2 Or (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "戌") And FourPillarsChart.TwelveStageCounts(5) = 2 Or (BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "未") And FourPillarsChart.TwelveStageCounts(2) = 2 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、地杀两见，多为他母所生。" & vbCr & vbLf
        End If
        ' God 7 with strength column 0. A later rule adds year stem god 7 to this same flag test,
        ' so that rule fires only alongside this one.
        If FourPillarsChart.TenGodStrengthFlags(7, 0) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、印临旺，母亲能干而且能够吃苦，要防劳伤身。" & vbCr & vbLf
        End If
        ' Needs tally 46 or tally 50 above 8, tally 44 at most 8, and ProsperityCount exactly 2.
        If (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) And StemBranchRules.ElementTally44 <= 8 And StarRules.ProsperityCount = 2 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、印衰，有双禄夹护，母长寿。" & vbCr & vbLf
        End If
        ' Male chart only, with IsBranchCompoundSet taking the day branch first and the year
        ' branch second; two other rules use the reversed variant of this test.
        If LifeStageCalculator.IsBranchCompoundSet(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And BaziChart.Gender2 = "男" Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、日支生年支，妻孝母，或婆媳关系好。" & vbCr & vbLf
        End If
        If FourPillarsChart.StemTenGodFlags(0, 7) And FourPillarsChart.TenGodStrengthFlags(7, 0) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年上正印旺，父母有文才，或技艺高。" & vbCr & vbLf
        End If
        ' Every IsVoidBranch call in this module takes PillarGanZhi(1) or PillarGanZhi(3) as its
        ' first argument. The day branch is checked against index 1 and the year branch against
        ' index 3, while the month and hour branches are checked against either.
        If FourPillarsChart.BranchTenGodFlags(2, 7) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、日支正印逢空，与母亲缘差。" & vbCr & vbLf
        End If
        ' The first term alone is enough. The second term repeats its IsCanopyStar call with god 7
        ' added, so the year-stem seal version never changes the result.
        If StarRules.IsCanopyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) Or FourPillarsChart.StemTenGodFlags(0, 7) And StarRules.IsCanopyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) Or FourPillarsChart.StemTenGodFlags(1, 7) And (StarRules.IsCanopyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsCanopyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) Or FourPillarsChart.StemTenGodFlags(2, 7) And (StarRules.IsCanopyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsCanopyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年支或正印坐华盖，母亲慧而性孤。" & vbCr & vbLf
        End If
        ' All four counts must be exactly 1, so a count of 2 at any of these indexes stops the
        ' item.
        If FourPillarsChart.TwelveStageCounts(2) = 1 And FourPillarsChart.TwelveStageCounts(5) = 1 And FourPillarsChart.TwelveStageCounts(8) = 1 And FourPillarsChart.TwelveStageCounts(11) = 1 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、辰戌丑未全，骨肉刑悲，父母不足。" & vbCr & vbLf
        End If
        ' Needs tally 44 or tally 41 above 8, and then god 6 on some branch row whose branch tests
        ' void. Row 0 uses index 3 only, row 2 uses index 1 only, and rows 1 and 3 accept either
        ' index.
        If (StemBranchRules.ElementTally44 > 8 Or StemBranchRules.ElementTally41 > 8) And (FourPillarsChart.BranchTenGodFlags(0, 6) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) Or FourPillarsChart.BranchTenGodFlags(1, 6) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4))) Or FourPillarsChart.BranchTenGodFlags(2, 6) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) Or FourPillarsChart.BranchTenGodFlags(3, 6) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8)))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、偏财空，而印旺，早岁父有大灾。" & vbCr & vbLf
        End If
        ' Not binds more loosely than < and +, so this reads as Not (tally25 + tally28 < 4), which
        ' means the sum is at least 4: 2 + 2 fires, 2 + 1 does not.
        If Not StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 < 4 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、比劫重叠，父母寿元难延。" & vbCr & vbLf
        End If
        ' Same Not-over-comparison form, so the rule fires when ElementTally21 is 3 or more.
        If Not StemBranchRules.ElementTally21 < 3 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、偏印多，义母或继母多。" & vbCr & vbLf
        End If
    End Sub

    ''' <summary>
    ''' Continues the numbered list. It neither resets ItemNumber nor writes a heading, so it
    ''' follows BuildInheritanceReport in the same report.
    ''' </summary>
    Public Sub AppendMotherAndFatherNotes()
        ' Female chart with tallies 26 and 30 summing to 3 or more and PillarWeights(4) of at
        ' least 30. The next rule is the male counterpart, which uses a tally test in place of the
        ' weight.
        If StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 3 And BaZiPatternDeterminer.PillarWeights(4) >= 30 And BaziChart.Gender2 = "女" Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、女命财星太重，克母克婆。" & vbCr & vbLf
        End If
        If StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 3 And (StemBranchRules.ElementTally46 >= 8 Or StemBranchRules.ElementTally50 >= 8) And BaziChart.Gender2 = "男" Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、柱中财多克母。" & vbCr & vbLf
        End If
        ' Needs SpareFlag15 plus god 7 on the day branch, the month stem or the hour stem; the
        ' year stem does not count here.
        If FourPillarsChart.SpareFlag15 And (FourPillarsChart.BranchTenGodFlags(2, 7) Or FourPillarsChart.StemTenGodFlags(1, 7) Or FourPillarsChart.StemTenGodFlags(2, 7)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、印近日柱又为用，可得父母助益。" & vbCr & vbLf
        End If
        ' God 7 on any of the three stem rows is enough, with nothing else required.
        If FourPillarsChart.StemTenGodFlags(0, 7) Or FourPillarsChart.StemTenGodFlags(1, 7) Or FourPillarsChart.StemTenGodFlags(2, 7) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、印透天干，母主家务。" & vbCr & vbLf
        End If
        ' Year stem god 2 with tallies 29 and 27 summing to zero.
        If FourPillarsChart.StemTenGodFlags(0, 2) And StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 = 0 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年柱七杀无制，不利父母。" & vbCr & vbLf
        End If
        ' Needs AllYang, the hour stem controlling the year stem, and any one of the twelve
        ' Clashed or Combined flags across the six branch pairs. The next rule is the same test
        ' with AllYin.
        If FourPillarsChart.AllYang And LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(7), BaziChart.PillarNames(1)) And (PillarRelations.Branch2And4Clashed Or PillarRelations.Branch2And6Clashed Or PillarRelations.Branch2And8Clashed Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch4And8Clashed Or PillarRelations.Branch6And8Clashed Or PillarRelations.Branch2And4Combined Or PillarRelations.Branch2And6Combined Or PillarRelations.Branch2And8Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch4And8Combined Or PillarRelations.Branch6And8Combined) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、四柱纯阳，柱有刑或冲，时干克年干，母寿不长。" & vbCr & vbLf
        End If
        If FourPillarsChart.AllYin And LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(7), BaziChart.PillarNames(1)) And (PillarRelations.Branch2And4Clashed Or PillarRelations.Branch2And6Clashed Or PillarRelations.Branch2And8Clashed Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch4And8Clashed Or PillarRelations.Branch6And8Clashed Or PillarRelations.Branch2And4Combined Or PillarRelations.Branch2And6Combined Or PillarRelations.Branch2And8Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch4And8Combined Or PillarRelations.Branch6And8Combined) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、四柱纯阴，柱有刑或冲，时干克年干，父寿不长。" & vbCr & vbLf
        End If
        ' Month stem god 7 with day-stem prosperity on the month branch.
        If FourPillarsChart.StemTenGodFlags(1, 7) And StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印坐建禄，母贤安泰。" & vbCr & vbLf
        End If
        ' The month stem's prosperity test on the day branch or the hour branch.
        If StarRules.IsProsperityBranch(BaziChart.PillarNames(3), BaziChart.PillarNames(6)) Or StarRules.IsProsperityBranch(BaziChart.PillarNames(3), BaziChart.PillarNames(8)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、日柱或时柱地支中有月禄，父辈富贵，可得父母之力。" & vbCr & vbLf
        End If
        ' Same as the rule above, with the fetal stem FetalPillars(0) in place of the month stem.
        If StarRules.IsProsperityBranch(BaziChart.FetalPillars(0), BaziChart.PillarNames(6)) Or StarRules.IsProsperityBranch(BaziChart.FetalPillars(0), BaziChart.PillarNames(8)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、日柱或时柱地支中有胎禄，祖上辛勤劳动，白手起家。" & vbCr & vbLf
        End If
        ' Each stem row is paired with its own pillar's GetLifeStage result: year stem with year
        ' branch, month with month, hour with hour. Any pillar whose stage is "墓" and whose stem
        ' holds god 6 counts, and TenGodStrengthFlags(6, 1) must hold as well.
        If (LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "墓" And FourPillarsChart.StemTenGodFlags(0, 6) Or LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "墓" And FourPillarsChart.StemTenGodFlags(1, 6) Or LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "墓" And FourPillarsChart.StemTenGodFlags(2, 6)) And FourPillarsChart.TenGodStrengthFlags(6, 1) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、父临库地，父先丧。" & vbCr & vbLf
        End If
        ' Needs year branch god 2 and a non-zero YangBladeScore, so a negative score also passes
        ' here, unlike the tests above zero in BuildInheritanceReport.
        If FourPillarsChart.BranchTenGodFlags(0, 2) And StarRules.YangBladeScore <> 0 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年支七杀带羊刃，双亲性暴，不得财福。" & vbCr & vbLf
        End If
        ' Year branch god 2 with either IsRobberyStar or IsDeathSpirit, called with the day branch
        ' first and the year branch second.
        If FourPillarsChart.BranchTenGodFlags(0, 2) And (StarRules.IsRobberyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) Or StarRules.IsDeathSpirit(BaziChart.PillarNames(6), BaziChart.PillarNames(2))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年支七杀带恶煞，主双亲多灾病。" & vbCr & vbLf
        End If
        ' Has no ten-god check: the day stem's yang-blade test on the month branch decides on its
        ' own.
        If StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、羊刃月逢，先对父亲有克制力量和影响的付作用。" & vbCr & vbLf
        End If
        ' Month stem god 7 or 8, with god 5 or 6 in any stem.
        If (FourPillarsChart.StemTenGodFlags(1, 7) Or FourPillarsChart.StemTenGodFlags(1, 8)) And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、月生日干，不喜逢财，逢之克母或母有病。" & vbCr & vbLf
        End If
        ' Strength column 2 for god 7 is enough on its own.
        If FourPillarsChart.TenGodStrengthFlags(7, 2) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印坐衰地，或家庭贫寒，或母亲身体不好。" & vbCr & vbLf
        End If
        ' God 7 on a stem whose own pillar's GetLifeStage result is "帝".
        If FourPillarsChart.StemTenGodFlags(0, 7) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "帝" Or FourPillarsChart.StemTenGodFlags(1, 7) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "帝" Or FourPillarsChart.StemTenGodFlags(2, 7) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "帝" Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印坐帝旺，能出人头地。" & vbCr & vbLf
        End If
        ' God 7 on a branch row, with that branch either void or in a Clashed or Combined pair
        ' that includes it. The void calls follow the same index pattern as the other rules: the
        ' year uses index 3, the day index 1, and the month and hour either.
        If FourPillarsChart.BranchTenGodFlags(0, 7) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) Or PillarRelations.Branch2And4Clashed Or PillarRelations.Branch2And4Combined) Or FourPillarsChart.BranchTenGodFlags(1, 7) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4)) Or PillarRelations.Branch2And4Clashed Or PillarRelations.Branch2And4Combined Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch4And6Combined) Or FourPillarsChart.BranchTenGodFlags(2, 7) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch6And8Clashed Or PillarRelations.Branch6And8Combined) Or FourPillarsChart.BranchTenGodFlags(3, 7) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8)) Or PillarRelations.Branch6And8Clashed Or PillarRelations.Branch6And8Combined) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印坐空亡或刑冲，不利母，与母不和。" & vbCr & vbLf
        End If
        ' Needs AllYang and a fetal stem whose polarity string is "阳"; the next rule is the
        ' counterpart with AllYin and "阴".
        If FourPillarsChart.AllYang And LifeStageCalculator.GetStemPolarity(BaziChart.FetalPillars(0)) = "阳" Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、四柱和胎元纯阳，早年母亲有大灾。" & vbCr & vbLf
        End If
        If FourPillarsChart.AllYin And LifeStageCalculator.GetStemPolarity(BaziChart.FetalPillars(0)) = "阴" Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、四柱和胎元纯阴，早年父亲有大灾。" & vbCr & vbLf
        End If
        ' The year and month stems must hold gods 8 and 4, in either order.
        If FourPillarsChart.StemTenGodFlags(0, 8) And FourPillarsChart.StemTenGodFlags(1, 4) Or FourPillarsChart.StemTenGodFlags(0, 4) And FourPillarsChart.StemTenGodFlags(1, 8) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、柱中枭食并临，克母。" & vbCr & vbLf
        End If
        ' The hour stem (row 2) and the day and hour branches (rows 2 and 3) must all hold god 4.
        If FourPillarsChart.StemTenGodFlags(2, 4) And FourPillarsChart.BranchTenGodFlags(2, 4) And FourPillarsChart.BranchTenGodFlags(3, 4) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、日时俱食，克母，自己去世无子送终。" & vbCr & vbLf
        End If
        ' Needs god 10 in the stems, strength column 2 for god 5 or god 6, strength column 2 for
        ' god 7, and ElementTally49 above 8.
        If FourPillarsChart.TenGodInStems(10) And (FourPillarsChart.TenGodStrengthFlags(5, 2) Or FourPillarsChart.TenGodStrengthFlags(6, 2)) And FourPillarsChart.TenGodStrengthFlags(7, 2) And StemBranchRules.ElementTally49 > 8 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、财印俱伤，克母丧妻。" & vbCr & vbLf
        End If
        ' Stem row 2 again pairs with branch row 3 for the hour pillar.
        If (FourPillarsChart.StemTenGodFlags(0, 7) And (FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(0, 6))) Or (FourPillarsChart.StemTenGodFlags(1, 7) And (FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6))) Or (FourPillarsChart.StemTenGodFlags(2, 7) And (FourPillarsChart.BranchTenGodFlags(3, 5) Or FourPillarsChart.BranchTenGodFlags(3, 6))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印坐财，父母或婆媳不和，多疾病破财。" & vbCr & vbLf
        End If
        ' Checks branch rows 0, 2 and 3 but not the month row. Each test passes the month branch
        ' as the first argument of IsLonelyStar and IsWidowStar.
        If (FourPillarsChart.BranchTenGodFlags(0, 7) And (StarRules.IsLonelyStar(BaziChart.PillarNames(4), BaziChart.PillarNames(2)) Or StarRules.IsWidowStar(BaziChart.PillarNames(4), BaziChart.PillarNames(2))) Or FourPillarsChart.BranchTenGodFlags(2, 7) And (StarRules.IsLonelyStar(BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or StarRules.IsWidowStar(BaziChart.PillarNames(4), BaziChart.PillarNames(6))) Or FourPillarsChart.BranchTenGodFlags(3, 7) And (StarRules.IsLonelyStar(BaziChart.PillarNames(4), BaziChart.PillarNames(8)) Or StarRules.IsWidowStar(BaziChart.PillarNames(4), BaziChart.PillarNames(8)))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、支印临孤辰寡宿，主母亲孤独，六亲无靠。" & vbCr & vbLf
        End If
        ' Year stem god 1 with strength column 0 for god 3.
        If FourPillarsChart.StemTenGodFlags(0, 1) And FourPillarsChart.TenGodStrengthFlags(3, 0) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年正官被伤官冲克，主父母多病或离异或寿不长。" & vbCr & vbLf
        End If
        ' Year stem god 1 together with month stem god 3.
        If FourPillarsChart.StemTenGodFlags(0, 1) And FourPillarsChart.StemTenGodFlags(1, 3) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年官月伤，祖强父弱。" & vbCr & vbLf
        End If
        ' Strength column 0 for god 2, with ElementTally28 of at least 3.
        If FourPillarsChart.TenGodStrengthFlags(2, 0) And StemBranchRules.ElementTally28 >= 3 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、杀重劫多 父亡外地。" & vbCr & vbLf
        End If
        ' Like the "墓" rule above, but it uses IsSpecialStemBranchPair on each pillar's own stem
        ' and branch and has no strength flag.
        If FourPillarsChart.StemTenGodFlags(0, 6) And LifeStageCalculator.IsSpecialStemBranchPair(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) Or FourPillarsChart.StemTenGodFlags(1, 6) And LifeStageCalculator.IsSpecialStemBranchPair(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) Or FourPillarsChart.StemTenGodFlags(2, 6) And LifeStageCalculator.IsSpecialStemBranchPair(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、财星临库 父当先逝。" & vbCr & vbLf
        End If
        ' Needs tallies 24 + 21 of at least 2 and tallies 23 + 22 of at least 3; for example, 1 +
        ' 1 with 2 + 1 fires.
        If StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 2 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、印重官杀多，父母不得力。" & vbCr & vbLf
        End If
        ' Same two tests as a rule in BuildInheritanceReport, in reverse order. And does not
        ' short-circuit, so the order has no effect and the two items appear together.
        If LifeStageCalculator.IsBranchCompoundSetReversed(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And PillarRelations.Branch2And6Combined Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、日支冲克年支，母不死则离。" & vbCr & vbLf
        End If
        ' Two alternatives joined by Or: god 7 with god 5 or 6 among the stems, or month branch
        ' god 5 or 6 with god 7 on the year or day branch.
        If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) Or (FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6)) And (FourPillarsChart.BranchTenGodFlags(0, 7) Or FourPillarsChart.BranchTenGodFlags(2, 7)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、印被财克，父母常常不和。" & vbCr & vbLf
        End If
        ' All four pillars must pass, with ElementOvercomes given each pillar's branch element
        ' first and its stem element second; one pillar failing stops the item. The next rule
        ' swaps the arguments, so both can fire only if ElementOvercomes returns True for the same
        ' pair in both directions.
        If LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)), LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1))) And LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)), LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3))) And LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)), LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5))) And LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(8)), LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、支克干，父母早丧之命。" & vbCr & vbLf
        End If
        If LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)), LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2))) And LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)), LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4))) And LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6))) And LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7)), LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(8))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、干克支，伤配偶伤子。" & vbCr & vbLf
        End If
        ' Strength column 2 for god 7, together with column 0 for god 1.
        If FourPillarsChart.TenGodStrengthFlags(7, 2) And FourPillarsChart.TenGodStrengthFlags(1, 0) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、官旺印衰，父母兄弟分散。" & vbCr & vbLf
        End If
        ' Needs PillarWeights(4) above 30, PillarWeights(2) below 15, and tallies 24 + 21
        ' non-zero.
        If BaZiPatternDeterminer.PillarWeights(4) > 30 And BaZiPatternDeterminer.PillarWeights(2) < 15 And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 > 0 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、财重印轻，主母亲多病。" & vbCr & vbLf
        End If
        ' Both god 4 and god 8 must be flagged on the year branch row.
        If FourPillarsChart.BranchTenGodFlags(0, 4) And FourPillarsChart.BranchTenGodFlags(0, 8) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年支食被旺枭所夺，主双亲多病。" & vbCr & vbLf
        End If
        ' God 7 on a stem whose own pillar's stage is "长", and that stem must be one of the three
        ' listed strings. A matching stage with any other stem does not count.
        If (FourPillarsChart.StemTenGodFlags(0, 7) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "长" And (BaziChart.PillarNames(1) = "甲" Or BaziChart.PillarNames(1) = "丙" Or BaziChart.PillarNames(1) = "壬")) Or (FourPillarsChart.StemTenGodFlags(1, 7) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "长" And (BaziChart.PillarNames(3) = "甲" Or BaziChart.PillarNames(3) = "丙" Or BaziChart.PillarNames(3) = "壬")) Or (FourPillarsChart.StemTenGodFlags(2, 7) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "长" And (BaziChart.PillarNames(7) = "甲" Or BaziChart.PillarNames(7) = "丙" Or BaziChart.PillarNames(7) = "壬")) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印坐长生，主母亲端正仁慈长寿。" & vbCr & vbLf
        End If
        ' Same per-pillar pairing, with the stage "冠" and no restriction on the stem.
        If (FourPillarsChart.StemTenGodFlags(0, 7) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "冠") Or (FourPillarsChart.StemTenGodFlags(1, 7) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "冠") Or (FourPillarsChart.StemTenGodFlags(2, 7) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "冠") Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印坐冠带，多出名家，显达荣发。" & vbCr & vbLf
        End If
        ' Not applies after the = comparison, so each term needs the stage "临" and an IsYangBlade
        ' result other than 1 for that pillar's stem and branch.
        If (FourPillarsChart.StemTenGodFlags(0, 7) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "临" And Not StarRules.IsYangBlade(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = 1) Or (FourPillarsChart.StemTenGodFlags(1, 7) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "临" And Not StarRules.IsYangBlade(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = 1) Or (FourPillarsChart.StemTenGodFlags(2, 7) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "临" And Not StarRules.IsYangBlade(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = 1) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印坐临官，母亲身体好，端庄能干。" & vbCr & vbLf
        End If
        ' Year: heavenly virtue on the year branch or year stem, plus monthly virtue on the year
        ' stem. Month: both virtues on the month stem. Hour: heavenly virtue on the hour branch or
        ' hour stem, plus monthly virtue on the hour stem. The month branch is the reference in
        ' every call.
        If (FourPillarsChart.StemTenGodFlags(0, 7) And (StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(2)) Or StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(1))) And StarRules.IsMonthlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(1))) Or (FourPillarsChart.StemTenGodFlags(1, 7) And StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(3)) And StarRules.IsMonthlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(3))) Or (FourPillarsChart.StemTenGodFlags(2, 7) And (StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(8)) Or StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(7))) And StarRules.IsMonthlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(7))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印坐天月二德，母亲非常仁慈。" & vbCr & vbLf
        End If
        ' God 7 on a stem, with the day stem's nobleman on that pillar's branch.
        If (FourPillarsChart.StemTenGodFlags(0, 7) And StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(2))) Or (FourPillarsChart.StemTenGodFlags(1, 7) And StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(4))) Or (FourPillarsChart.StemTenGodFlags(2, 7) And StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(8))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印坐贵人，母亲多有荣华机会，母贵。" & vbCr & vbLf
        End If
        ' God 7 on a stem whose own stem and branch pass IsYangBlade.
        If (FourPillarsChart.StemTenGodFlags(0, 7) And StarRules.IsYangBlade(BaziChart.PillarNames(1), BaziChart.PillarNames(2))) Or (FourPillarsChart.StemTenGodFlags(1, 7) And StarRules.IsYangBlade(BaziChart.PillarNames(3), BaziChart.PillarNames(4))) Or (FourPillarsChart.StemTenGodFlags(2, 7) And StarRules.IsYangBlade(BaziChart.PillarNames(7), BaziChart.PillarNames(8))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印坐羊刃，母亲性格暴躁，身心多有伤害。" & vbCr & vbLf
        End If
        ' The year term uses only the day branch as reference, while the month and hour terms
        ' accept either the day branch or the year branch.
        If FourPillarsChart.StemTenGodFlags(0, 7) And (StarRules.IsSackcloth(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) Or StarRules.IsMourningGuest(BaziChart.PillarNames(6), BaziChart.PillarNames(2))) Or FourPillarsChart.StemTenGodFlags(1, 7) And (StarRules.IsSackcloth(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsMourningGuest(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsSackcloth(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Or StarRules.IsMourningGuest(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) Or FourPillarsChart.StemTenGodFlags(2, 7) And (StarRules.IsSackcloth(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsMourningGuest(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsSackcloth(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsMourningGuest(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印坐披麻或吊客，父母中，防止一位多病或者意外早丧。" & vbCr & vbLf
        End If
        ' FetalPillars(0) and FetalPillars(1) are joined into one string for GetPillarElement.
        ' Both PillarGanZhi(3) and PillarGanZhi(4) must overcome that element, and one failing
        ' skips the item.
        If LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3)), LifeStageCalculator.GetPillarElement(BaziChart.FetalPillars(0) & BaziChart.FetalPillars(1))) And LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(4)), LifeStageCalculator.GetPillarElement(BaziChart.FetalPillars(0) & BaziChart.FetalPillars(1))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、日时纳音克胎元纳音，主父母早丧。" & vbCr & vbLf
        End If
        ' Same form with the life palace pillar, testing PillarGanZhi(3) only.
        If LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3)), LifeStageCalculator.GetPillarElement(BaziChart.LifePalacePillars(0) & BaziChart.LifePalacePillars(1))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、日柱纳音克命宫纳音，祖上或父母不太富裕。" & vbCr & vbLf
        End If
        ' The year branch must be void by index 3, with god 3 on the year stem or the year branch.
        If StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) And (FourPillarsChart.StemTenGodFlags(0, 3) Or FourPillarsChart.BranchTenGodFlags(0, 3)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年支空亡与父母缘薄，无祖业，幼时贫苦，祖父或祖母有一位寿不长。" & vbCr & vbLf
        End If
        ' Any non-zero IsYangBlade result for the day stem over the year branch fires this rule. A
        ' rule in BuildInheritanceReport makes the same call and adds a slot-flag condition.
        If StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) <> 0 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、羊刃现年柱，不是祖上破败，就是多有刑伤，且其人有以怨报德的倾向。" & vbCr & vbLf
        End If
        ' Male chart with god 10 on both the stem and the branch of one pillar; stem row 2 pairs
        ' with branch row 3.
        If BaziChart.Gender2 = "男" And (FourPillarsChart.StemTenGodFlags(0, 10) And FourPillarsChart.BranchTenGodFlags(0, 10) Or FourPillarsChart.StemTenGodFlags(1, 10) And FourPillarsChart.BranchTenGodFlags(1, 10) Or FourPillarsChart.StemTenGodFlags(2, 10) And FourPillarsChart.BranchTenGodFlags(3, 10)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、干支劫财，不利父亲和妻子。" & vbCr & vbLf
        End If
        ' Same shape as the god 7 "长" rule above, applied to god 6, including the restriction to
        ' three stem strings.
        If FourPillarsChart.StemTenGodFlags(0, 6) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "长" And (BaziChart.PillarNames(1) = "甲" Or BaziChart.PillarNames(1) = "丙" Or BaziChart.PillarNames(1) = "壬") Or FourPillarsChart.StemTenGodFlags(1, 6) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "长" And (BaziChart.PillarNames(3) = "甲" Or BaziChart.PillarNames(3) = "丙" Or BaziChart.PillarNames(3) = "壬") Or FourPillarsChart.StemTenGodFlags(2, 6) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "长" And (BaziChart.PillarNames(7) = "甲" Or BaziChart.PillarNames(7) = "丙" Or BaziChart.PillarNames(7) = "壬") Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、偏财坐长生，父亲富有且长寿。" & vbCr & vbLf
        End If
        ' Male chart with god 6 on a stem whose own pillar's stage is "沐".
        If BaziChart.Gender2 = "男" And ((FourPillarsChart.StemTenGodFlags(0, 6) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "沐") Or (FourPillarsChart.StemTenGodFlags(1, 6) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "沐") Or (FourPillarsChart.StemTenGodFlags(2, 6) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "沐")) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、偏财坐沐浴，因色耗财，父妻风流。" & vbCr & vbLf
        End If
        ' God 6 on a stem, with god 2 on the same pillar's branch.
        If (FourPillarsChart.StemTenGodFlags(0, 6) And FourPillarsChart.BranchTenGodFlags(0, 2)) Or (FourPillarsChart.StemTenGodFlags(1, 6) And FourPillarsChart.BranchTenGodFlags(1, 2)) Or (FourPillarsChart.StemTenGodFlags(2, 6) And FourPillarsChart.BranchTenGodFlags(3, 2)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、偏财坐七杀，因色耗财，父漂泊异乡。" & vbCr & vbLf
        End If
        ' ElementTally30 of at least 3, with SlotFlags(3) or SlotFlags(4).
        If StemBranchRules.ElementTally30 >= 3 And (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、偏财过多而身弱，为父亲拖累。" & vbCr & vbLf
        End If
        ' Needs year stem god 1, SpareFlag13 set, and strength column 0 for god 1.
        If FourPillarsChart.StemTenGodFlags(0, 1) And FourPillarsChart.SpareFlag13 And FourPillarsChart.TenGodStrengthFlags(1, 0) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年上正官为喜用，且官旺，可得父母之恩，父母富贵有名气，自己学业好。" & vbCr & vbLf
        End If
        ' IsGeneralStar takes the day branch first and the year branch second, the reverse of the
        ' earlier rule on the year branch's general star.
        If FourPillarsChart.StemTenGodFlags(0, 1) And StarRules.IsGeneralStar(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年上正官坐将星，为人正直，父母有官职。" & vbCr & vbLf
        End If
        ' Month stem god 5 fires this item on its own.
        If FourPillarsChart.StemTenGodFlags(1, 5) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、月柱正财，勤劳节俭，父母富有，得双亲荫助。" & vbCr & vbLf
        End If
        ' Year stem god 6 over year branch god 9 or 10.
        If FourPillarsChart.StemTenGodFlags(0, 6) And (FourPillarsChart.BranchTenGodFlags(0, 10) Or FourPillarsChart.BranchTenGodFlags(0, 9)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年干偏财年支比劫，父不利他乡。" & vbCr & vbLf
        End If
        ' Month stem god 6 is enough on its own.
        If FourPillarsChart.StemTenGodFlags(1, 6) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、月干偏财主父掌家权。" & vbCr & vbLf
        End If
        If StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 3 And StemBranchRules.ElementTally24 And StemBranchRules.ElementTally44 <= 8 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、财多，克印不利母，也会为情色破财。" & vbCr & vbLf
        End If
        ' God 8 on a stem whose own pillar's stage is "长". Unlike the god 7 and god 6 versions, it
        ' has no restriction on the stem string.
        If FourPillarsChart.StemTenGodFlags(0, 8) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "长" Or FourPillarsChart.StemTenGodFlags(1, 8) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "长" Or FourPillarsChart.StemTenGodFlags(2, 8) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "长" Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、偏印临长生，主与生母缘薄。" & vbCr & vbLf
        End If
        ' Each pillar accepts three stage strings, and GetLifeStage is called once for each string
        ' with the same arguments.
        If FourPillarsChart.StemTenGodFlags(0, 8) And (LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "冠" Or LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "临" Or LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "帝") Or FourPillarsChart.StemTenGodFlags(1, 8) And (LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "冠" Or LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "临" Or LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "帝") Or FourPillarsChart.StemTenGodFlags(2, 8) And (LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "冠" Or LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "临" Or LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "帝") Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、偏印临冠带，或临官，或帝旺，主与生母缘薄，发展副业有所成就。" & vbCr & vbLf
        End If
        ' This rule and the next repeat the per-pillar god 8 test with the stages "衰" and "胎".
        If FourPillarsChart.StemTenGodFlags(0, 8) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "衰" Or FourPillarsChart.StemTenGodFlags(1, 8) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "衰" Or FourPillarsChart.StemTenGodFlags(2, 8) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "衰" Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、偏印临衰地，一技在身，四处奔波，与父母缘较差。" & vbCr & vbLf
        End If
        If FourPillarsChart.StemTenGodFlags(0, 8) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "胎" Or FourPillarsChart.StemTenGodFlags(1, 8) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "胎" Or FourPillarsChart.StemTenGodFlags(2, 8) And LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "胎" Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、偏印临胎地，多主与母缘较差。" & vbCr & vbLf
        End If
        ' Female chart only. Needs god 7 in the stems, tallies 26 and 30 summing to zero, heavenly
        ' virtue on the day branch or day stem, and monthly virtue on the day stem, with every
        ' call made against the month branch.
        If (BaziChart.Gender2 = "女" And FourPillarsChart.TenGodInStems(7) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 0) And ((StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(5))) And StarRules.IsMonthlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(5))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、无财损印，日临天月二德，得父母之财，招名夫，逢凶化吉。" & vbCr & vbLf
        End If
        ' Month branch god 7 with Branch2And4Combined or Branch4And6Combined.
        If FourPillarsChart.BranchTenGodFlags(1, 7) And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch4And6Combined) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、月支正印被冲，母家冷落。" & vbCr & vbLf
        End If
        ' Per pillar: stem god 7 over branch god 4. The next rule is the same with branch god 3.
        If FourPillarsChart.StemTenGodFlags(0, 7) And FourPillarsChart.BranchTenGodFlags(0, 4) Or FourPillarsChart.StemTenGodFlags(1, 7) And FourPillarsChart.BranchTenGodFlags(1, 4) Or FourPillarsChart.StemTenGodFlags(2, 7) And FourPillarsChart.BranchTenGodFlags(3, 4) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印坐食神，有信用，受人尊敬，利财源，母亲体胖，但年青辛苦，为衣食住行忙碌。" & vbCr & vbLf
        End If
        If FourPillarsChart.StemTenGodFlags(0, 7) And FourPillarsChart.BranchTenGodFlags(0, 3) Or FourPillarsChart.StemTenGodFlags(1, 7) And FourPillarsChart.BranchTenGodFlags(1, 3) Or FourPillarsChart.StemTenGodFlags(2, 7) And FourPillarsChart.BranchTenGodFlags(3, 3) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印坐伤官，不利子女，与母不和。" & vbCr & vbLf
        End If
        ' Exact string match on the year stem and the hour stem.
        If BaziChart.PillarNames(1) = "壬" And BaziChart.PillarNames(7) = "乙" Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年时壬乙，多为偏房所生。" & vbCr & vbLf
        End If
    End Sub

    ''' <summary>
    ''' Third block of rules, and the only one that reads or writes NoteFlags, so its output depends
    ''' on BuildInheritanceReport having cleared those flags for the current chart.
    ''' </summary>
    Public Sub AppendParentDeathTimingNotes()
        ' Needs god 7 in the stems, no god 5 or 6 in the stems, and ElementTally30 non-zero.
        If FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And StemBranchRules.ElementTally30 <> 0 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、母明父暗，多半出生背景复杂。" & vbCr & vbLf
        End If
        ' Four consecutive TwelveStageCounts entries, 8 to 11, must each be exactly 1.
        If FourPillarsChart.TwelveStageCounts(8) = 1 And FourPillarsChart.TwelveStageCounts(9) = 1 And FourPillarsChart.TwelveStageCounts(10) = 1 And FourPillarsChart.TwelveStageCounts(11) = 1 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、四支未申酉戌，母旺父衰。" & vbCr & vbLf
        End If
        ' The count must be exactly 3, so a count of 4 does not fire it. The next three rules use
        ' the same exact-3 test on other indexes.
        If FourPillarsChart.TenGodCounts(5) = 3 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、三戊离祖别家乡。" & vbCr & vbLf
        End If
        If FourPillarsChart.TenGodCounts(6) = 3 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、三己父母别，兄弟各一方。" & vbCr & vbLf
        End If
        ' TwelveStageCounts(12) goes into the And without a comparison, so any non-zero value
        ' counts as true and zero as false.
        If FourPillarsChart.TenGodCounts(10) = 3 And FourPillarsChart.TwelveStageCounts(12) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、三癸一亥火烧屋。" & vbCr & vbLf
        End If
        ' Exactly 3 at index 3, with a month branch of element 火.
        If FourPillarsChart.TenGodCounts(3) = 3 And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、三丙入火乡，母在产中亡。" & vbCr & vbLf
        End If
        ' String test of PillarStems(2, 1) against "枭", plus the day branch void by index 1.
        If LifeStageCalculator.PillarStems(2, 1) = "枭" And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、日支偏印逢空，本人出生时父亲多半在外地。" & vbCr & vbLf
        End If
        ' And binds tighter than Or: (tally22 >= 3 And tally42 > 8) Or tally22 >= 5. Example:
        ' tally22 = 4 with tally42 = 8 fails, while tally22 = 5 passes by itself. Tallies 26 + 30
        ' must also be non-zero.
        If (StemBranchRules.ElementTally22 >= 3 And StemBranchRules.ElementTally42 > 8 Or StemBranchRules.ElementTally22 >= 5) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 <> 0 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、杀旺耗财，克父甚凶。" & vbCr & vbLf
        End If
        ' Compares two products. Example: tally21 = 2 and tally41 = 10 give 20, tally29 = 1 and
        ' tally48 = 15 give 15, and since 20 > 15 the rule fires. Gods 4 and 8 must also both be
        ' in the stems.
        If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInStems(8) And StemBranchRules.ElementTally21 * StemBranchRules.ElementTally41 > StemBranchRules.ElementTally29 * StemBranchRules.ElementTally48 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、枭神夺食，断绝财源，防父有病灾或工作不顺。" & vbCr & vbLf
        End If
        ' Three parts. Strength: tallies 24 + 21 of at least 3 with tally 44 or 41 above 8, or
        ' that sum at least 4 alone. Slot: SlotFlags(3) or SlotFlags(4). Support: tallies 25 + 28
        ' equal to 0, or equal to 1 with gods 9 and 10 absent from the branches. Example: a sum of
        ' 4 with SlotFlags(3) set, and 25 + 28 = 1 with god 9 in a branch, fails on the last part.
        If (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 3 And (StemBranchRules.ElementTally44 > 8 Or StemBranchRules.ElementTally41 > 8) Or StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 4) And (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 = 0 Or (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 = 1 And Not FourPillarsChart.TenGodInBranches(9) And Not FourPillarsChart.TenGodInBranches(10))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、印旺身弱，父母关系不好或父母中有人身体很不好，母掌家权，与母缘薄。" & vbCr & vbLf
        End If
        ' Same layout as the rule above, but it uses tallies 26 + 30 and tallies 46 and 50, and a
        ' ceiling of 2 on tallies 23 + 22 takes the place of the support part.
        If (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 3 And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) Or StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 4) And (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 <= 2 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、财旺身弱，父母关系不好或父母中有人身体很不好，父掌家权，与父缘薄。" & vbCr & vbLf
        End If
        ' No god 7 or 8 may appear in the stems or branches. Each of four year-branch strings is
        ' paired with two day-stem strings, and a year branch outside those four never matches.
        If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And Not FourPillarsChart.TenGodInBranches(7) And Not FourPillarsChart.TenGodInBranches(8) And (BaziChart.PillarNames(2) = "丑" And (BaziChart.PillarNames(5) = "壬" Or BaziChart.PillarNames(5) = "癸") Or BaziChart.PillarNames(2) = "辰" And (BaziChart.PillarNames(5) = "甲" Or BaziChart.PillarNames(5) = "乙") Or BaziChart.PillarNames(2) = "未" And (BaziChart.PillarNames(5) = "丙" Or BaziChart.PillarNames(5) = "丁") Or BaziChart.PillarNames(2) = "戌" And (BaziChart.PillarNames(5) = "戊" Or BaziChart.PillarNames(5) = "己")) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、印座库中，母亲身体不太好，或母亲的兄弟姐妹中有人身体差、早亡。" & vbCr & vbLf
        End If
        ' A year branch of element 土 is required first. Then either the year stem holds god 6 with
        ' the year branch void by index 3, or the hour stem holds god 6 with the hour branch void
        ' by either index, and both alternatives need tally 50 of at most 8.
        If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "土" And (FourPillarsChart.StemTenGodFlags(0, 6) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) And StemBranchRules.ElementTally50 <= 8 Or FourPillarsChart.StemTenGodFlags(2, 6) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8))) And StemBranchRules.ElementTally50 <= 8) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、父亲先去世（偏财坐空亡，且不得令，年干坐墓地）。" & vbCr & vbLf
            ' Read by the next rule, so the item it guards cannot appear once this item has been
            ' written.
            NoteFlags(1) = True
        End If
        ' Skipped when NoteFlags(1) is set. Otherwise it has the same shape as the rule above,
        ' using god 7 and tally 44 below 8, without the year-branch element test.
        If Not NoteFlags(1) And (FourPillarsChart.StemTenGodFlags(0, 7) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) And StemBranchRules.ElementTally44 < 8 Or FourPillarsChart.StemTenGodFlags(2, 7) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8))) And StemBranchRules.ElementTally44 < 8) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、母亲先去世（正印坐空亡，且不得令）。" & vbCr & vbLf
        End If
        ' Year stem over year branch for three fixed pairs; AppendParentHealthNotes tests the same
        ' pairs with the day stem instead.
        If BaziChart.PillarNames(1) = "甲" And BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(1) = "丙" And BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(1) = "壬" And BaziChart.PillarNames(2) = "申" Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年干自坐长生，祖上长寿。" & vbCr & vbLf
        End If
        ' The year stem must hold god 5, 6, 1 or 7. The year branch must hold one of those or be
        ' the day stem's prosperity branch. IsNoblemanBranch must hold as well.
        If (FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(0, 6) Or FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 7)) And (FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(0, 6) Or FourPillarsChart.BranchTenGodFlags(0, 1) Or FourPillarsChart.BranchTenGodFlags(0, 7) Or StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(2))) And StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、财、正印、正官、贵人、禄等集于年柱，大都表示祖辈辛勤，有明暗帮扶作用的贵人，辈份可能比你高。" & vbCr & vbLf
        End If
        ' The year stem must hold one of gods 2, 3, 4, 8 or 10, and the year branch must hold one
        ' of those or be the day stem's yang blade.
        If (FourPillarsChart.StemTenGodFlags(0, 2) Or FourPillarsChart.StemTenGodFlags(0, 3) Or FourPillarsChart.StemTenGodFlags(0, 4) Or FourPillarsChart.StemTenGodFlags(0, 8) Or FourPillarsChart.StemTenGodFlags(0, 10)) And (FourPillarsChart.BranchTenGodFlags(0, 2) Or FourPillarsChart.BranchTenGodFlags(0, 3) Or FourPillarsChart.BranchTenGodFlags(0, 4) Or FourPillarsChart.BranchTenGodFlags(0, 8) Or FourPillarsChart.BranchTenGodFlags(0, 10) Or StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(2))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、七杀、羊刃、劫财、偏印、食伤集于年柱，大都表示祖上寒微，家业凋零。" & vbCr & vbLf
        End If
        ' Any of three GetLifeStage2 strings for the year stem over its own branch fires the rule,
        ' as does Branch2And4Combined alone.
        If LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "墓" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "绝" Or PillarRelations.Branch2And4Combined Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年干自坐绝、死、墓，或年支遭冲克，表示祖业虚花、衰败，祖父或祖母有一位寿不长。" & vbCr & vbLf
        End If
        ' Same as above: any non-zero IsTravelHorse result counts.
        If StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) <> 0 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年柱见驿马，祖父或祖母寿于外乡客地，而非寿于故乡之地。" & vbCr & vbLf
        End If
        ' Needs the year stem's element flag clear and the year branch's element flag set, using
        ' the same element-to-flag table as the first rule of BuildInheritanceReport. The next
        ' rule has the two flags the other way round. One element's flag cannot be both set and
        ' clear, so at most one of the two fires.
        If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "金" And Not FourPillarsChart.SpareFlag23 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "木" And Not FourPillarsChart.SpareFlag24 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "水" And Not FourPillarsChart.SpareFlag25 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "火" And Not FourPillarsChart.SpareFlag26 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "土" And Not FourPillarsChart.SpareFlag27) And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "金" And FourPillarsChart.SpareFlag23 Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "木" And FourPillarsChart.SpareFlag24 Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "水" And FourPillarsChart.SpareFlag25 Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "火" And FourPillarsChart.SpareFlag26 Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "土" And FourPillarsChart.SpareFlag27) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、忌神在年干，祖父先去世。" & vbCr & vbLf
            ' Blocks every later rule in this sub that tests Not NoteFlags(2).
            NoteFlags(2) = True
        End If
        If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "金" And FourPillarsChart.SpareFlag23 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "木" And FourPillarsChart.SpareFlag24 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "水" And FourPillarsChart.SpareFlag25 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "火" And FourPillarsChart.SpareFlag26 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "土" And FourPillarsChart.SpareFlag27) And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "金" And Not FourPillarsChart.SpareFlag23 Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "木" And Not FourPillarsChart.SpareFlag24 Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "水" And Not FourPillarsChart.SpareFlag25 Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "火" And Not FourPillarsChart.SpareFlag26 Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "土" And Not FourPillarsChart.SpareFlag27) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、忌神在年支，祖母先去世。" & vbCr & vbLf
            NoteFlags(2) = True
        End If
        ' Skipped when NoteFlags(2) is set. The day stem's element picks the two BranchTally
        ' entries to compare: 金 compares 5 with 3, 木 3 with 4, 水 1 with 2, 火 2 with 5, 土 4 with 1,
        ' and the first must be larger. The next rule uses the same pairs with <, so equal tallies
        ' fire neither. Example: day stem 水 with BranchTally(1) = 3 and BranchTally(2) = 1 fires
        ' this rule.
        If Not NoteFlags(2) And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And BaZiPatternDeterminer.BranchTally(5) > BaZiPatternDeterminer.BranchTally(3) Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And BaZiPatternDeterminer.BranchTally(3) > BaZiPatternDeterminer.BranchTally(4) Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And BaZiPatternDeterminer.BranchTally(1) > BaZiPatternDeterminer.BranchTally(2) Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And BaZiPatternDeterminer.BranchTally(2) > BaZiPatternDeterminer.BranchTally(5) Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And BaZiPatternDeterminer.BranchTally(4) > BaZiPatternDeterminer.BranchTally(1)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、印旺于食伤，大都祖母先去世。" & vbCr & vbLf
            ' Set by this rule or the next; the last two rules of this group need both
            ' NoteFlags(2) and NoteFlags(3) clear.
            NoteFlags(3) = True
        End If
        If Not NoteFlags(2) And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And BaZiPatternDeterminer.BranchTally(5) < BaZiPatternDeterminer.BranchTally(3) Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And BaZiPatternDeterminer.BranchTally(3) < BaZiPatternDeterminer.BranchTally(4) Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And BaZiPatternDeterminer.BranchTally(1) < BaZiPatternDeterminer.BranchTally(2) Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And BaZiPatternDeterminer.BranchTally(2) < BaZiPatternDeterminer.BranchTally(5) Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And BaZiPatternDeterminer.BranchTally(4) < BaZiPatternDeterminer.BranchTally(1)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、食伤旺于印，大都祖父先去世。" & vbCr & vbLf
            NoteFlags(3) = True
        End If
        ' Adds its item only when none of the four rules above fired. ElementOvercomes takes the
        ' year stem element first here and the year branch element first in the next rule.
        If Not NoteFlags(2) And Not NoteFlags(3) And LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)), LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年干克年支，大都祖母先去世。" & vbCr & vbLf
        End If
        If Not NoteFlags(2) And Not NoteFlags(3) And LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)), LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年支克年干，大都祖父先去世。" & vbCr & vbLf
        End If
        ' Precedence groups this into two alternatives. First: the month stem and month branch
        ' each hold god 5, 6 or 1, SpareFlag21 or SpareFlag22 is set, and SpareFlag13 is set.
        ' Second: the month stem and month branch each hold god 1 or 7, with SpareFlag15 and
        ' SpareFlag13 set.
        If (FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6) Or FourPillarsChart.StemTenGodFlags(1, 1)) And (FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6) Or FourPillarsChart.BranchTenGodFlags(1, 1)) And (FourPillarsChart.SpareFlag21 Or FourPillarsChart.SpareFlag22) And FourPillarsChart.SpareFlag13 Or (FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(1, 7)) And (FourPillarsChart.BranchTenGodFlags(1, 1) Or FourPillarsChart.BranchTenGodFlags(1, 7)) And FourPillarsChart.SpareFlag15 And FourPillarsChart.SpareFlag13 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、财、官、印等集于月柱又为喜用神，父母不富即贵。" & vbCr & vbLf
        End If
        ' SpareFlag15, with god 7 on a stem whose own pillar's GetLifeStage2 result is "临".
        If FourPillarsChart.SpareFlag15 And (FourPillarsChart.StemTenGodFlags(0, 7) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "临" Or FourPillarsChart.StemTenGodFlags(1, 7) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "临" Or FourPillarsChart.StemTenGodFlags(2, 7) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "临") Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、印为喜用神又自坐临官，父母荣显。" & vbCr & vbLf
        End If
        ' Element-to-flag test on the month stem, which needs its flag set, and the month branch,
        ' which needs its flag clear.
        If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "金" And FourPillarsChart.SpareFlag23 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "木" And FourPillarsChart.SpareFlag24 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "水" And FourPillarsChart.SpareFlag25 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "火" And FourPillarsChart.SpareFlag26 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "土" And FourPillarsChart.SpareFlag27) And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" And Not FourPillarsChart.SpareFlag23 Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木" And Not FourPillarsChart.SpareFlag24 Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" And Not FourPillarsChart.SpareFlag25 Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" And Not FourPillarsChart.SpareFlag26 Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" And Not FourPillarsChart.SpareFlag27) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、月干是喜用神，月支是忌神，难得父母财荫。" & vbCr & vbLf
        End If
        ' Reads only index 1 of ColumnFlags and of BranchGodPresent, and both must be False.
        If Not LifeStageCalculator.ColumnFlags(1) And Not LifeStageCalculator.BranchGodPresent(1) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、忌神集于月柱，难以得到父母助力，要靠自己奋斗。" & vbCr & vbLf
        End If
        ' Needs year and month stems of the same polarity, SpareFlag15 set, and one of two
        ' pairings. Year stem god 7 goes with IsStemControlling taking the month stem first; month
        ' stem god 7 goes with it taking the year stem first.
        If FourPillarsChart.SpareFlag15 And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(1)) = LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(3)) And (FourPillarsChart.StemTenGodFlags(0, 7) And LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(3), BaziChart.PillarNames(1)) Or FourPillarsChart.StemTenGodFlags(1, 7) And LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(1), BaziChart.PillarNames(3))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印受克，难得父母财荫，且母贤但寿促。" & vbCr & vbLf
        End If
        ' Needs month stem god 5 or 6, god 9 or 10 in the stems, and tallies 26 + 30 exactly 1.
        ' The tail fails only when IsStemBranchPair holds for the month stem with all four
        ' branches.
        If (FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6)) And (FourPillarsChart.TenGodInStems(9) Or FourPillarsChart.TenGodInStems(10)) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 1 And (Not LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(3), BaziChart.PillarNames(2)) Or Not LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) Or Not LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(3), BaziChart.PillarNames(6)) Or Not LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(3), BaziChart.PillarNames(8))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、月干财弱，而比劫星夺财，难得父母财荫。" & vbCr & vbLf
        End If
        ' Needs SpareFlag19 or SpareFlag20, SpareFlag15 clear, god 3 or 4 in the stems and god 7
        ' in the stems. Then some stem holding god 7 must pass IsStemBranchPair against any of the
        ' four branches.
        If (FourPillarsChart.SpareFlag19 Or FourPillarsChart.SpareFlag20) And Not FourPillarsChart.SpareFlag15 And (FourPillarsChart.TenGodInStems(3) Or FourPillarsChart.TenGodInStems(4)) And FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.StemTenGodFlags(0, 7) And (LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) Or LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(1), BaziChart.PillarNames(4)) Or LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(1), BaziChart.PillarNames(6)) Or LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(1), BaziChart.PillarNames(8))) Or FourPillarsChart.StemTenGodFlags(1, 7) And (LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(3), BaziChart.PillarNames(2)) Or LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) Or LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(3), BaziChart.PillarNames(6)) Or LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(3), BaziChart.PillarNames(8))) Or FourPillarsChart.StemTenGodFlags(2, 7) And (LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(7), BaziChart.PillarNames(2)) Or LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(7), BaziChart.PillarNames(4)) Or LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(7), BaziChart.PillarNames(6)) Or LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(7), BaziChart.PillarNames(8)))) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、印克喜用神，会受到父母之累。" & vbCr & vbLf
        End If
        ' Compares CycleBranchMarks(0) with two strings; no other entry of that array is read
        ' here.
        If FourPillarsChart.BranchTenGodFlags(1, 7) And FourPillarsChart.SpareFlag15 And (LifeStageCalculator.CycleBranchMarks(0) = "印" Or LifeStageCalculator.CycleBranchMarks(0) = "枭") Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、印在月支且为喜用神，早运又好，必得父母宠爱，福荫甚厚。" & vbCr & vbLf
        End If
        ' Mirror of the next rule: the tally sums 26 + 30 and 24 + 21 trade roles, as do the
        ' strength tallies 44/41 and 46/50. Example for this rule: 26 + 30 = 4, 24 + 21 = 1, and
        ' tallies 44 and 41 both 7 fires it.
        If StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 > 3 And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 = 1 And StemBranchRules.ElementTally44 < 8 And StemBranchRules.ElementTally41 < 8 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、命局财多印弱，父强母弱。" & vbCr & vbLf
        End If
        If StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 1 And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 > 3 And StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、命局印多财弱，母强父弱。" & vbCr & vbLf
        End If
        ' Tallies 26, 30, 36 and 40 must total zero, with tally 24 of at least 2 and tally 44
        ' above 8. The next rule is the counterpart with tallies 24, 21, 34 and 31 at zero.
        If StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 + StemBranchRules.ElementTally36 + StemBranchRules.ElementTally40 = 0 And StemBranchRules.ElementTally24 >= 2 And StemBranchRules.ElementTally44 > 8 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、命局印旺不见财星，父先亡。" & vbCr & vbLf
        End If
        If StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 + StemBranchRules.ElementTally34 + StemBranchRules.ElementTally31 = 0 And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 2 And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、命局财旺不见印星，母先亡。" & vbCr & vbLf
        End If
        ' Each branch row holding god 5 or 6 is paired with the three relation flags that include
        ' its own branch, and the hour row goes with 2And8, 4And8 and 6And8.
        If (FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(0, 6)) And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch2And6Combined Or PillarRelations.Branch2And8Combined) Or (FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6)) And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch4And8Combined) Or (FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.BranchTenGodFlags(2, 6)) And (PillarRelations.Branch2And6Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch6And8Combined) Or (FourPillarsChart.BranchTenGodFlags(3, 5) Or FourPillarsChart.BranchTenGodFlags(3, 6)) And (PillarRelations.Branch2And8Combined Or PillarRelations.Branch4And8Combined Or PillarRelations.Branch6And8Combined) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、财星被冲，不利父亲，或父亲健康不佳。" & vbCr & vbLf
        End If
        ' Per pillar: god 5 or 6 on the stem, tallies 46 and 50 both below 8, and that pillar's
        ' GetLifeStage2 result equal to "死" or "绝". The tally test is written out inside each term
        ' but is the same in all three.
        If (FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(0, 6)) And StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "绝") Or (FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6)) And StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "绝") Or (FourPillarsChart.StemTenGodFlags(2, 5) Or FourPillarsChart.StemTenGodFlags(2, 6)) And StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "绝") Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、财星透干太弱，且自坐死绝，不利父亲，或父亲健康不佳。" & vbCr & vbLf
        End If
        ' Same pairing for god 7. It covers the hour row as well, which the similar rule in
        ' BuildInheritanceReport leaves out, so the two rules can both add items for one chart.
        If FourPillarsChart.BranchTenGodFlags(0, 7) And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch2And6Combined Or PillarRelations.Branch2And8Combined) Or FourPillarsChart.BranchTenGodFlags(1, 7) And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch4And8Combined) Or FourPillarsChart.BranchTenGodFlags(2, 7) And (PillarRelations.Branch2And6Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch6And8Combined) Or FourPillarsChart.BranchTenGodFlags(3, 7) And (PillarRelations.Branch2And8Combined Or PillarRelations.Branch4And8Combined Or PillarRelations.Branch6And8Combined) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、印星被冲，不利母亲，或母亲健康不佳。" & vbCr & vbLf
        End If
        ' Same shape as the rule above for god 7, with tally 44 below 8.
        If (FourPillarsChart.StemTenGodFlags(0, 7) And StemBranchRules.ElementTally44 < 8 And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "绝")) Or (FourPillarsChart.StemTenGodFlags(1, 7) And StemBranchRules.ElementTally44 < 8 And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "绝")) Or (FourPillarsChart.StemTenGodFlags(2, 7) And StemBranchRules.ElementTally44 < 8 And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "绝")) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、印星透干太弱，且自坐死绝，不利母亲，或母亲健康不佳。" & vbCr & vbLf
        End If
        ' Each pair of IsFuneralDoor or IsMourningGuest calls is summed, and the sum is compared
        ' with 0, so either call in a pair can make the pair count.
        If FourPillarsChart.BranchTenGodFlags(1, 2) And FourPillarsChart.SpareFlag14 = False And ((StarRules.IsFuneralDoor(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) + StarRules.IsFuneralDoor(BaziChart.PillarNames(6), BaziChart.PillarNames(4))) <> 0 Or (StarRules.IsMourningGuest(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) + StarRules.IsMourningGuest(BaziChart.PillarNames(6), BaziChart.PillarNames(4))) <> 0) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、月支七杀又是丧门或吊客，且为忌神，早克双亲，或双亲多病。" & vbCr & vbLf
        End If
        ' Needs month stem god 2, the day stem's yang blade on the month branch, and neither god 7
        ' nor god 8 in the stems.
        If FourPillarsChart.StemTenGodFlags(1, 2) And StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) And Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、七杀羊刃集于月柱，印星不显，母亲早亡之兆。" & vbCr & vbLf
        End If
        ' Accepts control in either direction between the year and month stems, so every chart
        ' that passes the narrower test in BuildInheritanceReport also passes this one.
        If (LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) Or LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(3), BaziChart.PillarNames(1))) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年月柱天克地冲，本人在16岁前祖父或祖母去世，30岁前父亲或母亲去世。" & vbCr & vbLf
        End If
    End Sub

    ''' <summary>
    ''' Last block of rules; like the two before it, it only appends and continues the numbering.
    ''' </summary>
    Public Sub AppendParentHealthNotes()
        ' Needs the day and month stems controlling each other in either direction and a clash
        ' between the day and month branches; IsBranchClash takes the day branch first here.
        If (LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(5), BaziChart.PillarNames(3)) Or LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(3), BaziChart.PillarNames(5))) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、日月柱天克地冲，本人在30岁前父亲或母亲去世。" & vbCr & vbLf
        End If
        ' A branch that clashes with the fetal branch, FetalPillars(1), counts only with god 6 or
        ' god 7 on that same branch row.
        If LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), BaziChart.FetalPillars(1)) And (FourPillarsChart.BranchTenGodFlags(0, 6) Or FourPillarsChart.BranchTenGodFlags(0, 7)) Or LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), BaziChart.FetalPillars(1)) And (FourPillarsChart.BranchTenGodFlags(1, 6) Or FourPillarsChart.BranchTenGodFlags(1, 7)) Or LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), BaziChart.FetalPillars(1)) And (FourPillarsChart.BranchTenGodFlags(2, 6) Or FourPillarsChart.BranchTenGodFlags(2, 7)) Or LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(8), BaziChart.FetalPillars(1)) And (FourPillarsChart.BranchTenGodFlags(3, 6) Or FourPillarsChart.BranchTenGodFlags(3, 7)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、胎元与四柱相冲，父亲或母亲有一位健康不良，病痛多。如行运不好，有早丧的可能。" & vbCr & vbLf
        End If
        ' Male chart with a LonelyStarCount of 2 or more; the next rule is the female counterpart
        ' using WidowStarCount.
        If BaziChart.Gender2 = "男" And StarRules.LonelyStarCount >= 2 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、四柱有两个以上孤辰，早年不利父母。" & vbCr & vbLf
        End If
        If BaziChart.Gender2 = "女" And StarRules.WidowStarCount >= 2 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、四柱有两个以上寡宿，早年不利父母。" & vbCr & vbLf
        End If
        ' Female chart only. Four alternatives, one per branch: a star test on that branch (the
        ' day stem's yang blade, or robbery star or death spirit from the day or year branch)
        ' combined with a Harmed flag that involves the branch. The year branch accepts only
        ' 2And4Harmed and the hour branch only 6And8Harmed.
        If BaziChart.Gender2 = "女" And ((StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) Or StarRules.IsRobberyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) Or StarRules.IsDeathSpirit(BaziChart.PillarNames(6), BaziChart.PillarNames(2))) And PillarRelations.Branch2And4Harmed Or (StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) Or StarRules.IsRobberyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsDeathSpirit(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsRobberyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Or StarRules.IsDeathSpirit(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And (PillarRelations.Branch2And4Harmed Or PillarRelations.Branch4And6Harmed) Or (StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) Or StarRules.IsRobberyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) Or StarRules.IsDeathSpirit(BaziChart.PillarNames(2), BaziChart.PillarNames(6))) And (PillarRelations.Branch4And6Harmed Or PillarRelations.Branch6And8Harmed) Or (StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) Or StarRules.IsRobberyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsDeathSpirit(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsRobberyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsDeathSpirit(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And PillarRelations.Branch6And8Harmed) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、女命，劫煞或羊刃或亡神有合，则不利父母亲。" & vbCr & vbLf
        End If
        ' Month or hour stem god 6; the year stem is not included.
        If FourPillarsChart.StemTenGodFlags(1, 6) Or FourPillarsChart.StemTenGodFlags(2, 6) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、月或时透偏财，与父不和。" & vbCr & vbLf
        End If
        ' The whole Or expression mixes Boolean flags with IsYangBlade results and is compared
        ' with 0, so the rule fires when that combined value is non-zero.
        If (FourPillarsChart.StemTenGodFlags(0, 6) And StarRules.IsYangBlade(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) Or FourPillarsChart.StemTenGodFlags(1, 6) And StarRules.IsYangBlade(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) Or FourPillarsChart.StemTenGodFlags(2, 6) And StarRules.IsYangBlade(BaziChart.PillarNames(7), BaziChart.PillarNames(8))) <> 0 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、偏财坐羊刃，父亲性格暴躁。" & vbCr & vbLf
        End If
        ' God 6 with the stage "临" from GetLifeStage2. The next rule does the same for god 7 and
        ' overlaps the god 7 rule in AppendParentDeathTimingNotes that is guarded by SpareFlag15
        ' and tests the same stage.
        If FourPillarsChart.StemTenGodFlags(0, 6) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "临" Or FourPillarsChart.StemTenGodFlags(1, 6) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "临" Or FourPillarsChart.StemTenGodFlags(2, 6) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "临" Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、偏财坐临官，父亲性格忠厚。" & vbCr & vbLf
        End If
        If FourPillarsChart.StemTenGodFlags(0, 7) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "临" Or FourPillarsChart.StemTenGodFlags(1, 7) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "临" Or FourPillarsChart.StemTenGodFlags(2, 7) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "临" Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印坐临官，母亲性格忠厚。" & vbCr & vbLf
        End If
        ' God 7 in the stems with SpareFlag15 set.
        If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.SpareFlag15 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印为喜用，深得母亲爱护，于母亲关系好。" & vbCr & vbLf
        End If
        ' Day stem over year branch for the same three pairs that AppendParentDeathTimingNotes
        ' tests with the year stem.
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(2) = "申" Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年柱为日主长生，出身于富家。" & vbCr & vbLf
        End If
        ' Two sets of three TwelveStageCounts indexes, 3/6/9 and 2/8/11; all three counts in one
        ' set must be non-zero.
        If FourPillarsChart.TwelveStageCounts(3) <> 0 And FourPillarsChart.TwelveStageCounts(6) <> 0 And FourPillarsChart.TwelveStageCounts(9) <> 0 Or FourPillarsChart.TwelveStageCounts(2) <> 0 And FourPillarsChart.TwelveStageCounts(8) <> 0 And FourPillarsChart.TwelveStageCounts(11) <> 0 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、命局带三刑，出身普通人家，或者邻里关系嫉妒甚多，谅解很少。" & vbCr & vbLf
        End If
        ' Five alternatives built on IsBranchClash. The first two are three-branch chains:
        ' year-month and month-day clashes with the year branch equal to the day branch, or
        ' month-day and day-hour clashes with the month branch equal to the hour branch. The last
        ' three each take two separate branch pairs that both clash (year-month with day-hour,
        ' year-day with month-hour, year-hour with month-day) and need the year branch to differ
        ' from both branches of the other pair.
        If LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), BaziChart.PillarNames(6)) And BaziChart.PillarNames(2) = BaziChart.PillarNames(6) Or LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), BaziChart.PillarNames(6)) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) And BaziChart.PillarNames(4) = BaziChart.PillarNames(8) Or LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) And BaziChart.PillarNames(2) <> BaziChart.PillarNames(6) And BaziChart.PillarNames(2) <> BaziChart.PillarNames(8) Or LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), BaziChart.PillarNames(8)) And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And BaziChart.PillarNames(2) <> BaziChart.PillarNames(8) Or LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), BaziChart.PillarNames(6)) And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And BaziChart.PillarNames(2) <> BaziChart.PillarNames(6) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、地支有冲，出身普通人家，即使出身富贵人家，父母最终也会破产。" & vbCr & vbLf
        End If
        ' The year stem and year branch must hold gods 2 and 8, in either order; the next rule
        ' does the same for gods 4 and 10.
        If FourPillarsChart.StemTenGodFlags(0, 2) And FourPillarsChart.BranchTenGodFlags(0, 8) Or FourPillarsChart.StemTenGodFlags(0, 8) And FourPillarsChart.BranchTenGodFlags(0, 2) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年柱是七杀、偏印，生于平凡之家。" & vbCr & vbLf
        End If
        If FourPillarsChart.StemTenGodFlags(0, 4) And FourPillarsChart.BranchTenGodFlags(0, 10) Or FourPillarsChart.StemTenGodFlags(0, 10) And FourPillarsChart.BranchTenGodFlags(0, 4) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、年柱是伤官、劫财，生于贫穷之家。" & vbCr & vbLf
        End If
        ' The Boolean expression is compared with 0, and True is -1 in Visual Basic, so the test
        ' matches the expression being True. Either the year branch holds god 7 and is void by
        ' index 3 without Branch2And4Harmed, or the month stem holds god 7, the month branch is
        ' void by either index, and neither 2And4Harmed nor 4And6Harmed is set. The month term
        ' reads the stem row, not the branch row.
        If (FourPillarsChart.BranchTenGodFlags(0, 7) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) And Not PillarRelations.Branch2And4Harmed Or FourPillarsChart.StemTenGodFlags(1, 7) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4))) And Not PillarRelations.Branch2And4Harmed And Not PillarRelations.Branch4And6Harmed) <> 0 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印落空亡，性格因素，与母亲关系不太好。" & vbCr & vbLf
        End If
        ' Same structure as the rule above, for god 6.
        If (FourPillarsChart.BranchTenGodFlags(0, 6) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) And Not PillarRelations.Branch2And4Harmed Or FourPillarsChart.StemTenGodFlags(1, 6) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4))) And Not PillarRelations.Branch2And4Harmed And Not PillarRelations.Branch4And6Harmed) <> 0 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、偏财落空亡，与父亲关系不好，也表示多方面与父亲不同，自己也难掌财权。" & vbCr & vbLf
        End If
        ' The month branch must be void by either index, with god 6 or god 7 on the month branch
        ' row.
        If ((StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4))) And (FourPillarsChart.BranchTenGodFlags(1, 6) Or FourPillarsChart.BranchTenGodFlags(1, 7))) <> 0 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、月柱落空亡，生父或生母有一位健康不良。" & vbCr & vbLf
        End If
        ' Needs a year branch whose polarity string is "阳" and month, day and hour branches that
        ' are all equal. The month branch index must be one above the year branch index, and the
        ' second form adds 12 to handle the wrap. Example: year index 11 and month index 12 give 1
        ' directly; a month index 11 below the year index gives -11 + 12 = 1.
        If LifeStageCalculator.GetBranchPolarity(BaziChart.PillarNames(2)) = "阳" And BaziChart.PillarNames(4) = BaziChart.PillarNames(6) And BaziChart.PillarNames(4) = BaziChart.PillarNames(8) And (BaziChart.GetBranchIndex(BaziChart.PillarNames(4)) - BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) = 1 Or BaziChart.GetBranchIndex(BaziChart.PillarNames(4)) + 12 - BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) = 1) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、阳年支，月日时三支有年支前一位的地支，有迁改祖坟之事。" & vbCr & vbLf
        End If
        ' Counterpart for the polarity string "阴", with the difference reversed: the year branch
        ' index must be one above the month branch index, with the same +12 form for the wrap.
        If LifeStageCalculator.GetBranchPolarity(BaziChart.PillarNames(2)) = "阴" And BaziChart.PillarNames(4) = BaziChart.PillarNames(6) And BaziChart.PillarNames(4) = BaziChart.PillarNames(8) And (BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) - BaziChart.GetBranchIndex(BaziChart.PillarNames(4)) = 1 Or BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) + 12 - BaziChart.GetBranchIndex(BaziChart.PillarNames(4)) = 1) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、阴年支，月日时三支有年支后一位的地支，有迁改祖坟之事。" & vbCr & vbLf
        End If
        ' TenGodCounts(7), TenGodCounts(1), TwelveStageCounts(1) and TwelveStageCounts(7) must all
        ' be non-zero.
        If FourPillarsChart.TenGodCounts(7) <> 0 And FourPillarsChart.TenGodCounts(1) <> 0 And FourPillarsChart.TwelveStageCounts(1) <> 0 And FourPillarsChart.TwelveStageCounts(7) <> 0 Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、柱有庚甲子午四字，多半会异地安居。" & vbCr & vbLf
        End If
        ' These four rules compare a god in the stems against BranchGodPresent(0): god 6 uses
        ' SpareFlag22 and god 7 uses SpareFlag15. In each pair the flag and BranchGodPresent(0)
        ' must differ, with the flag set in the first rule and BranchGodPresent(0) set in the
        ' second.
        If (FourPillarsChart.TenGodInStems(6) And FourPillarsChart.SpareFlag22 And Not LifeStageCalculator.BranchGodPresent(0)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、偏财为喜用，但父母宫为忌神，表明父亲自身条件不好，但能帮助自己。" & vbCr & vbLf
        End If
        If (FourPillarsChart.TenGodInStems(6) And Not FourPillarsChart.SpareFlag22 And LifeStageCalculator.BranchGodPresent(0)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、偏财为忌神，但父母宫为喜用神，表明父亲自身条件好、品质好，但却不能帮助自己。" & vbCr & vbLf
        End If
        If (FourPillarsChart.TenGodInStems(7) And FourPillarsChart.SpareFlag15 And Not LifeStageCalculator.BranchGodPresent(0)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印为喜用，但父母宫为忌神，表明母亲自身条件不好，但能帮助自己。" & vbCr & vbLf
        End If
        If (FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.SpareFlag15 And LifeStageCalculator.BranchGodPresent(0)) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、正印为忌神，但父母宫为喜用神，表明母亲自身条件好、品质好，但却不能帮助自己。" & vbCr & vbLf
        End If
        ' Chains equality across the four stems (year with month, month with day, day with hour),
        ' so all four stem strings must be identical.
        If BaziChart.PillarNames(1) = BaziChart.PillarNames(3) And BaziChart.PillarNames(3) = BaziChart.PillarNames(5) And BaziChart.PillarNames(5) = BaziChart.PillarNames(7) Then
            ItemNumber = ItemNumber + 1
            ReportText &= "　　" & ItemNumber & "、天干一字连，孤刑祸绵绵。（四干相同，于六亲不利）" & vbCr & vbLf
        End If
    End Sub
End Module
