' Fills this module's lookup tables in one pass by relating entries of BaziChart to the reference
' value BaziChart.PillarNames(5) through BaziChart.GetTenGodRelation. Even-indexed PillarNames
' entries and the second character of each of the eight BaziChart.LuckPillars strings are first
' turned into a row number by GetBranchIndex, and the entries in columns 0 to 2 of that
' BaziChart.HiddenStems row are copied out and then related to PillarNames(5). Odd-indexed
' PillarNames entries and the first character of each LuckPillars string are related directly.
' InitializeTables reads only BaziChart state, so that state must be filled before it is called,
' and calling it again overwrites every slot it writes.
Partial Friend Module LifeStageCalculator

    ''' <summary>
    ''' Every assignment uses a fixed index, which sets the minimum table sizes: ColumnLabels 0 to
    ''' 2; PillarBranches and PillarStems 0 to 3 by 0 to 2; CycleStems and CycleBranches 0 to 7 by 0
    ''' to 2; CycleStemMarks and CycleBranchMarks 0 to 7; StemSet and BranchSet 0 to 9. If these are
    ''' arrays with smaller bounds, the method fails partway through, and slots written before the
    ''' failure keep their new values while later slots keep their old ones.
    ''' </summary>
    Public Sub InitializeTables()
        ' ColumnLabels(c) relates PillarNames(5) to PillarNames(2c + 1), so c = 2 reads
        ' PillarNames(7). Index 5 has no column of its own because it is the first argument of
        ' every call.
        ColumnLabels(0) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.PillarNames(1))
        ColumnLabels(1) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.PillarNames(3))
        ColumnLabels(2) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.PillarNames(7))

        ' Row r of PillarBranches comes from PillarNames(2r + 2), so r = 3 reads PillarNames(8).
        ' GetBranchIndex converts that name to a row number, and entries 0, 1 and 2 of that
        ' HiddenStems row go into columns 0, 1 and 2. The table therefore holds HiddenStems
        ' values, not the names themselves.
        PillarBranches(0, 0) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.PillarNames(2)), 0)
        PillarBranches(0, 1) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.PillarNames(2)), 1)
        PillarBranches(0, 2) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.PillarNames(2)), 2)
        PillarBranches(1, 0) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.PillarNames(4)), 0)
        PillarBranches(1, 1) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.PillarNames(4)), 1)
        PillarBranches(1, 2) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.PillarNames(4)), 2)
        PillarBranches(2, 0) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.PillarNames(6)), 0)
        PillarBranches(2, 1) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.PillarNames(6)), 1)
        PillarBranches(2, 2) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.PillarNames(6)), 2)
        PillarBranches(3, 0) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.PillarNames(8)), 0)
        PillarBranches(3, 1) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.PillarNames(8)), 1)
        PillarBranches(3, 2) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.PillarNames(8)), 2)

        ' This is the same lookup applied to the eight luck pillars. Mid is 1-based, so Mid(…, 2,
        ' 1) takes the second character, and row i of CycleStems holds the three HiddenStems
        ' entries for the second character of LuckPillars(i). If the string is shorter than two
        ' characters, Mid returns an empty string, and that empty string is what GetBranchIndex
        ' receives.
        CycleStems(0, 0) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(0), 2, 1)), 0)
        CycleStems(0, 1) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(0), 2, 1)), 1)
        CycleStems(0, 2) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(0), 2, 1)), 2)
        CycleStems(1, 0) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(1), 2, 1)), 0)
        CycleStems(1, 1) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(1), 2, 1)), 1)
        CycleStems(1, 2) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(1), 2, 1)), 2)
        CycleStems(2, 0) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(2), 2, 1)), 0)
        CycleStems(2, 1) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(2), 2, 1)), 1)
        CycleStems(2, 2) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(2), 2, 1)), 2)
        CycleStems(3, 0) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(3), 2, 1)), 0)
        CycleStems(3, 1) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(3), 2, 1)), 1)
        CycleStems(3, 2) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(3), 2, 1)), 2)
        CycleStems(4, 0) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(4), 2, 1)), 0)
        CycleStems(4, 1) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(4), 2, 1)), 1)
        CycleStems(4, 2) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(4), 2, 1)), 2)
        CycleStems(5, 0) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(5), 2, 1)), 0)
        CycleStems(5, 1) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(5), 2, 1)), 1)
        CycleStems(5, 2) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(5), 2, 1)), 2)
        CycleStems(6, 0) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(6), 2, 1)), 0)
        CycleStems(6, 1) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(6), 2, 1)), 1)
        CycleStems(6, 2) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(6), 2, 1)), 2)
        CycleStems(7, 0) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(7), 2, 1)), 0)
        CycleStems(7, 1) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(7), 2, 1)), 1)
        CycleStems(7, 2) = BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(7), 2, 1)), 2)

        ' This block must run after the PillarBranches block, because each PillarStems(r, k)
        ' relates PillarNames(5) to the PillarBranches(r, k) value stored above. Moving it earlier
        ' would relate against whatever those slots held before. Its layout mirrors PillarBranches
        ' slot for slot.
        PillarStems(0, 0) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), PillarBranches(0, 0))
        PillarStems(0, 1) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), PillarBranches(0, 1))
        PillarStems(0, 2) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), PillarBranches(0, 2))
        PillarStems(1, 0) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), PillarBranches(1, 0))
        PillarStems(1, 1) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), PillarBranches(1, 1))
        PillarStems(1, 2) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), PillarBranches(1, 2))
        PillarStems(2, 0) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), PillarBranches(2, 0))
        PillarStems(2, 1) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), PillarBranches(2, 1))
        PillarStems(2, 2) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), PillarBranches(2, 2))
        PillarStems(3, 0) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), PillarBranches(3, 0))
        PillarStems(3, 1) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), PillarBranches(3, 1))
        PillarStems(3, 2) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), PillarBranches(3, 2))

        ' This block likewise needs CycleStems to be filled first: CycleBranches(i, k) is the
        ' relation of PillarNames(5) to CycleStems(i, k). For example, CycleBranches(6, 2) uses
        ' the column 2 HiddenStems entry for the second character of LuckPillars(6).
        CycleBranches(0, 0) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(0, 0))
        CycleBranches(0, 1) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(0, 1))
        CycleBranches(0, 2) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(0, 2))
        CycleBranches(1, 0) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(1, 0))
        CycleBranches(1, 1) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(1, 1))
        CycleBranches(1, 2) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(1, 2))
        CycleBranches(2, 0) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(2, 0))
        CycleBranches(2, 1) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(2, 1))
        CycleBranches(2, 2) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(2, 2))
        CycleBranches(3, 0) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(3, 0))
        CycleBranches(3, 1) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(3, 1))
        CycleBranches(3, 2) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(3, 2))
        CycleBranches(4, 0) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(4, 0))
        CycleBranches(4, 1) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(4, 1))
        CycleBranches(4, 2) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(4, 2))
        CycleBranches(5, 0) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(5, 0))
        CycleBranches(5, 1) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(5, 1))
        CycleBranches(5, 2) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(5, 2))
        CycleBranches(6, 0) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(6, 0))
        CycleBranches(6, 1) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(6, 1))
        CycleBranches(6, 2) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(6, 2))
        CycleBranches(7, 0) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(7, 0))
        CycleBranches(7, 1) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(7, 1))
        CycleBranches(7, 2) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), CycleStems(7, 2))

        ' Each luck pillar gets one value, taken from its first character with Mid(…, 1, 1). That
        ' character is passed to GetTenGodRelation as it is, without going through GetBranchIndex
        ' or HiddenStems.
        CycleStemMarks(0) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), Mid(BaziChart.LuckPillars(0), 1, 1))
        CycleStemMarks(1) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), Mid(BaziChart.LuckPillars(1), 1, 1))
        CycleStemMarks(2) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), Mid(BaziChart.LuckPillars(2), 1, 1))
        CycleStemMarks(3) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), Mid(BaziChart.LuckPillars(3), 1, 1))
        CycleStemMarks(4) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), Mid(BaziChart.LuckPillars(4), 1, 1))
        CycleStemMarks(5) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), Mid(BaziChart.LuckPillars(5), 1, 1))
        CycleStemMarks(6) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), Mid(BaziChart.LuckPillars(6), 1, 1))
        CycleStemMarks(7) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), Mid(BaziChart.LuckPillars(7), 1, 1))

        ' This block repeats the column 1 HiddenStems lookup for each luck pillar's second
        ' character instead of reading CycleStems(i, 1), so it does not depend on the earlier
        ' blocks. The second argument it passes to GetTenGodRelation is the same one behind
        ' CycleBranches(i, 1).
        CycleBranchMarks(0) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(0), 2, 1)), 1))
        CycleBranchMarks(1) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(1), 2, 1)), 1))
        CycleBranchMarks(2) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(2), 2, 1)), 1))
        CycleBranchMarks(3) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(3), 2, 1)), 1))
        CycleBranchMarks(4) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(4), 2, 1)), 1))
        CycleBranchMarks(5) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(5), 2, 1)), 1))
        CycleBranchMarks(6) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(6), 2, 1)), 1))
        CycleBranchMarks(7) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(Mid(BaziChart.LuckPillars(7), 2, 1)), 1))

        ' StemSet starts at index 0 while LongTextA is read from index 1, so StemSet(j) relates
        ' PillarNames(5) to LongTextA(j + 1), and StemSet(9) reads LongTextA(10). LongTextA(0) is
        ' never read, and LongTextA needs an upper index of at least 10.
        StemSet(0) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.LongTextA(1))
        StemSet(1) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.LongTextA(2))
        StemSet(2) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.LongTextA(3))
        StemSet(3) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.LongTextA(4))
        StemSet(4) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.LongTextA(5))
        StemSet(5) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.LongTextA(6))
        StemSet(6) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.LongTextA(7))
        StemSet(7) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.LongTextA(8))
        StemSet(8) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.LongTextA(9))
        StemSet(9) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.LongTextA(10))

        ' BranchSet uses the same one-step shift as StemSet, but each LongTextB entry first goes
        ' through GetBranchIndex, and only column 1 of that HiddenStems row is related. For
        ' example, BranchSet(0) uses the column 1 entry for LongTextB(1), and BranchSet(9) uses
        ' the one for LongTextB(10).
        BranchSet(0) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.LongTextB(1)), 1))
        BranchSet(1) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.LongTextB(2)), 1))
        BranchSet(2) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.LongTextB(3)), 1))
        BranchSet(3) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.LongTextB(4)), 1))
        BranchSet(4) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.LongTextB(5)), 1))
        BranchSet(5) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.LongTextB(6)), 1))
        BranchSet(6) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.LongTextB(7)), 1))
        BranchSet(7) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.LongTextB(8)), 1))
        BranchSet(8) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.LongTextB(9)), 1))
        BranchSet(9) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(BaziChart.LongTextB(10)), 1))
    End Sub

End Module
