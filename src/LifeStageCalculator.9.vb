' Answers yes/no questions about Chinese calendar stems, branches and five-element relations, and
' turns chart data into report text and flag arrays. GetGanzhiName maps a year to one of the sixty
' cycle names. BuildMonthlyFortune and BuildYearInteractionText read BaziChart fields such as
' TrueSolarYear, LuckStartYear, LuckPillars and PillarNames, and each rebuilds one shared module
' string (CurrentBranch or CurrentElement). InitializeStemFlags resets the ColumnFlags,
' BranchGodPresent, CycleFlags and BranchElementFlags arrays, then sets entries from the
' FourPillarsChart switches. The chart fields must be filled before any builder runs, because each
' builder reads them directly.
Partial Module LifeStageCalculator

    ''' <summary>
    ''' True only for the four listed groups, where both stems of a pair share one branch (甲/乙 with
    ''' 未, 丙/丁 with 戌, 壬/癸 with 辰, 庚/辛 with 丑). Every other combination returns False, including
    ''' empty or multi-character strings.
    ''' </summary>
    Function IsSpecialStemBranchPair(ByRef stem As String, ByRef branch As String) As Boolean
        If (((stem = "甲") Or (stem = "乙")) And (branch = "未")) Or _
(((stem = "丙") Or (stem = "丁")) And (branch = "戌")) Or _
(((stem = "壬") Or (stem = "癸")) And (branch = "辰")) Or _
(((stem = "庚") Or (stem = "辛")) And (branch = "丑")) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Follows the five-element controlling cycle fire→metal→wood→earth→water→fire. Direction
    ''' matters: ("火","金") is True but ("金","火") is False, and any non-element string gives False.
    ''' </summary>
    Function ElementOvercomes(ByRef source As String, ByRef target As String) As Boolean
        If (source = "火") And (target = "金") Then
            Return True
        ElseIf (source = "金") And (target = "木") Then
            Return True
        ElseIf (source = "木") And (target = "土") Then
            Return True
        ElseIf (source = "土") And (target = "水") Then
            Return True
        ElseIf (source = "水") And (target = "火") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Follows the five-element generating cycle fire→earth→metal→water→wood→fire. As with
    ''' ElementOvercomes, swapping the arguments changes the answer and unknown strings give False.
    ''' </summary>
    Function ElementGenerates(ByRef source As String, ByRef target As String) As Boolean
        If (source = "火") And (target = "土") Then
            Return True
        ElseIf (source = "金") And (target = "水") Then
            Return True
        ElseIf (source = "木") And (target = "火") Then
            Return True
        ElseIf (source = "土") And (target = "金") Then
            Return True
        ElseIf (source = "水") And (target = "木") Then
            Return True
        Else
            Return False
        End If
    End Function

    Function StringsEqual(ByRef first As String, ByRef other As String) As Boolean
        If first = other Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Maps a year onto a 1..60 position in BaziChart.SixtyCycleNames, so the name sequence repeats
    ''' every 60 years.
    ''' </summary>
    Function GetGanzhiName(ByRef yearValue As Short) As String
        ' Example: 1864 gives (0+1) Mod 60 = 1, and 1923 gives 60 Mod 60 = 0.
        Dim cycleIndex As Short = CShort((yearValue - 1864 + 1) Mod 60)
        ' Mod yields 0 for the last year of each cycle, but the name table is read from index 1,
        ' so 0 is moved to 60.
        If cycleIndex = 0 Then
            cycleIndex = 60
        End If
        Return BaziChart.SixtyCycleNames(cycleIndex)
    End Function

    ''' <summary>
    ''' Rebuilds CurrentBranch as an 84-row table starting at TrueSolarYear. Each row holds the
    ''' year, its cycle name and twelve month stem-branch pairs derived from that year's stem.
    ''' </summary>
    Sub BuildMonthlyFortune()
        ' Sized 0..12 so months can be stored at 1..12, and index 0 is left unused.
        Dim monthStems(12) As Short
        Dim monthBranches(12) As Short
        Dim yearOffset As Short
        Dim monthIndex As Short
        CurrentBranch = ""
        CurrentBranch &= "流年流月(84年):一    二    三    四    五    六    七    八    九    十   十一  十二" & vbCrLf & vbCrLf
        For yearOffset = 0 To 83
            CurrentBranch = CurrentBranch & (BaziChart.TrueSolarYear + yearOffset) & "(" & GetGanzhiName(BaziChart.TrueSolarYear + yearOffset) & "): "
            ' StemValueA is read right after this call, so the month stems below depend on the
            ' stem set here for the current year.
            BaziChart.SetStemValueA(Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1))
            For monthIndex = 0 To 11
                ' Each month moves the stem on by one and wraps at 10, with 0 moved to 10 so
                ' indexes stay 1..10 for HeavenlyStems. Example: StemValueA 9 at monthIndex 1
                ' gives 10 Mod 10 = 0, which becomes 10.
                monthStems(monthIndex + 1) = CShort((BaziChart.StemValueA + monthIndex) Mod 10)
                If monthStems(monthIndex + 1) = 0 Then
                    monthStems(monthIndex + 1) = 10
                End If
                ' Month branches do not depend on the year and always start at branch index 3.
                ' monthIndex 9 gives 12 Mod 12 = 0, which becomes 12, and monthIndex 10 gives 1.
                monthBranches(monthIndex + 1) = CShort((monthIndex + 3) Mod 12)
                If monthBranches(monthIndex + 1) = 0 Then
                    monthBranches(monthIndex + 1) = 12
                End If
                ' An ideographic space comes before each pair, matching the full-width spacing of
                ' the header row.
                CurrentBranch = CurrentBranch & "　" & BaziChart.HeavenlyStems(monthStems(monthIndex + 1)) & BaziChart.EarthlyBranches(monthBranches(monthIndex + 1))
            Next
            CurrentBranch &= vbCrLf
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds CurrentElement with 90 lines, one per year from TrueSolarYear. Each line is marked
    ''' when a luck period changes and tagged for clashes and combinations with the four natal
    ''' pillars and the current luck pillar.
    ''' </summary>
    Sub BuildYearInteractionText()
        Dim yearOffset As Short
        CurrentElement = vbCrLf & vbCrLf & vbCrLf
        CurrentElement &= "流年与大运、四柱天克地冲、天合地合：" & vbCrLf
        For yearOffset = 0 To 89
            ' The offset LuckStartYear - TrueSolarYear marks where luck periods change. When it is below
            ' 10, a period starts every ten years from that offset, and Int(yearOffset / 10) picks
            ' the pillar.
            If (yearOffset - (BaziChart.LuckStartYear - BaziChart.TrueSolarYear)) Mod 10 = 0 And (BaziChart.LuckStartYear - BaziChart.TrueSolarYear) < 10 Then
                CurrentElement = CurrentElement & (BaziChart.TrueSolarYear + yearOffset) & "(" & GetGanzhiName(BaziChart.TrueSolarYear + yearOffset) & " 交 " & BaziChart.LuckPillars(CInt(Int(yearOffset / 10))) & " 大运): "
            ElseIf ((yearOffset - (BaziChart.LuckStartYear - BaziChart.TrueSolarYear)) Mod 10 = 0 And (BaziChart.LuckStartYear - BaziChart.TrueSolarYear) >= 10) And yearOffset > 0 Then
                CurrentElement = CurrentElement & (BaziChart.TrueSolarYear + yearOffset) & "(" & GetGanzhiName(BaziChart.TrueSolarYear + yearOffset) & " 交 " & BaziChart.LuckPillars(CInt(Int((yearOffset - 10) / 10))) & " 大运): "
            Else
                ' Years that start no new luck period get only the year and its cycle name.
                CurrentElement = CurrentElement & (BaziChart.TrueSolarYear + yearOffset) & "(" & GetGanzhiName(BaziChart.TrueSolarYear + yearOffset) & "): "
            End If

            ' PillarNames holds the natal pillars as stem/branch pairs: 1-2 year, 3-4 month, 5-6
            ' day, 7-8 hour. A clash tag needs three things together: one stem controls the other
            ' in either direction (hence both argument orders), both stems have equal polarity,
            ' and the branches clash.
            If (IsStemControlling(BaziChart.PillarNames(1), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1)) Or IsStemControlling(Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1), BaziChart.PillarNames(1))) _
And GetStemPolarity(BaziChart.PillarNames(1)) = GetStemPolarity(Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1)) _
And IsBranchClash(BaziChart.PillarNames(2), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 2, 1)) Then
                CurrentElement &= "（此年与年柱天克地冲） "
            End If
            If (IsStemControlling(BaziChart.PillarNames(3), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1)) Or IsStemControlling(Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1), BaziChart.PillarNames(3))) _
And GetStemPolarity(BaziChart.PillarNames(3)) = GetStemPolarity(Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1)) _
And IsBranchClash(BaziChart.PillarNames(4), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 2, 1)) Then
                CurrentElement &= "（此年与月柱天克地冲） "
            End If
            If (IsStemControlling(BaziChart.PillarNames(5), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1)) Or IsStemControlling(Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1), BaziChart.PillarNames(5))) _
And GetStemPolarity(BaziChart.PillarNames(5)) = GetStemPolarity(Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1)) _
And IsBranchClash(BaziChart.PillarNames(6), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 2, 1)) Then
                CurrentElement &= "（此年与日柱天克地冲） "
            End If
            If (IsStemControlling(BaziChart.PillarNames(7), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1)) Or IsStemControlling(Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1), BaziChart.PillarNames(7))) _
And GetStemPolarity(BaziChart.PillarNames(7)) = GetStemPolarity(Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1)) _
And IsBranchClash(BaziChart.PillarNames(8), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 2, 1)) Then
                CurrentElement &= "（此年与时柱天克地冲） "
            End If

            ' When d is below 10, the year is checked against pillar Int(yearOffset/10) if it lies
            ' in that decade's window, from decade*10 + d to decade*10 + d + 10. Example: d = 4
            ' and yearOffset 17 gives window 14..24, so pillar 1 is used and labelled 第2步, while
            ' yearOffset 13 fails the lower bound.
            If (BaziChart.LuckStartYear - BaziChart.TrueSolarYear) < 10 And yearOffset >= Int(yearOffset / 10) * 10 + BaziChart.LuckStartYear - BaziChart.TrueSolarYear And yearOffset <= Int(yearOffset / 10) * 10 + BaziChart.LuckStartYear - BaziChart.TrueSolarYear + 10 _
And (IsStemControlling(Mid(BaziChart.LuckPillars(CInt(Int(yearOffset / 10))), 1, 1), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1)) Or IsStemControlling(Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1), Mid(BaziChart.LuckPillars(CInt(Int(yearOffset / 10))), 1, 1))) _
And GetStemPolarity(Mid(BaziChart.LuckPillars(CInt(Int(yearOffset / 10))), 1, 1)) = GetStemPolarity(Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1)) _
And IsBranchClash(Mid(BaziChart.LuckPillars(CInt(Int(yearOffset / 10))), 2, 1), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 2, 1)) Then
                CurrentElement = CurrentElement & "（此年与第" & (Int(yearOffset / 10) + 1) & "步大运天克地冲）"
            End If
            ' When d is 10 or more, the luck pillar comes from fixed decades counted from offset
            ' 10, with no use of d. Example: yearOffset 25 gives Int(15/10) = 1, labelled 第2步.
            ' Offsets below 10 are never checked.
            If (BaziChart.LuckStartYear - BaziChart.TrueSolarYear) >= 10 And yearOffset >= 10 _
And (IsStemControlling(Mid(BaziChart.LuckPillars(CInt(Math.Abs(Int((yearOffset - 10) / 10)))), 1, 1), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1)) Or IsStemControlling(Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1), Mid(BaziChart.LuckPillars(CInt(Math.Abs(Int((yearOffset - 10) / 10)))), 1, 1))) _
And GetStemPolarity(Mid(BaziChart.LuckPillars(CInt(Math.Abs(Int((yearOffset - 10) / 10)))), 1, 1)) = GetStemPolarity(Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1)) _
And IsBranchClash(Mid(BaziChart.LuckPillars(CInt(Math.Abs(Int((yearOffset - 10) / 10)))), 2, 1), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 2, 1)) Then
                CurrentElement = CurrentElement & "（此年与第" & (Int((yearOffset - 10) / 10) + 1) & "步大运天克地冲）"
            End If

            ' A combination tag needs the stems to combine in either argument order and the
            ' branches to form a six-combination. Polarity is not tested here, unlike the clash
            ' tags.
            If (IsStemCombination(BaziChart.PillarNames(1), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1)) Or IsStemCombination(Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1), BaziChart.PillarNames(1))) _
And IsBranchSixCombination(BaziChart.PillarNames(2), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 2, 1)) Then
                CurrentElement &= "（此年与年柱天合地合） "
            End If
            If (IsStemCombination(BaziChart.PillarNames(3), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1)) Or IsStemCombination(Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1), BaziChart.PillarNames(3))) _
And IsBranchSixCombination(BaziChart.PillarNames(4), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 2, 1)) Then
                CurrentElement &= "（此年与月柱天合地合） "
            End If
            If (IsStemCombination(BaziChart.PillarNames(5), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1)) Or IsStemCombination(Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1), BaziChart.PillarNames(5))) _
And IsBranchSixCombination(BaziChart.PillarNames(6), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 2, 1)) Then
                CurrentElement &= "（此年与日柱天合地合） "
            End If
            If (IsStemCombination(BaziChart.PillarNames(7), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1)) Or IsStemCombination(Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1), BaziChart.PillarNames(7))) _
And IsBranchSixCombination(BaziChart.PillarNames(8), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 2, 1)) Then
                CurrentElement &= "（此年与时柱天合地合） "
            End If

            ' Uses the same window and pillar choice as the clash check for d below 10, with the
            ' combination tests in place of the clash tests.
            If (BaziChart.LuckStartYear - BaziChart.TrueSolarYear) < 10 And yearOffset >= Int(yearOffset / 10) * 10 + BaziChart.LuckStartYear - BaziChart.TrueSolarYear And yearOffset <= Int(yearOffset / 10) * 10 + BaziChart.LuckStartYear - BaziChart.TrueSolarYear + 10 _
And (IsStemCombination(Mid(BaziChart.LuckPillars(CInt(Int(yearOffset / 10))), 1, 1), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1)) Or IsStemCombination(Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1), Mid(BaziChart.LuckPillars(CInt(Int(yearOffset / 10))), 1, 1))) _
And IsBranchSixCombination(Mid(BaziChart.LuckPillars(CInt(Int(yearOffset / 10))), 2, 1), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 2, 1)) Then
                CurrentElement = CurrentElement & "（此年与第" & (Int(yearOffset / 10) + 1) & "步大运天合地合）"
            End If
            ' Uses the same decade choice from offset 10 as the clash check for d of 10 or more.
            If (BaziChart.LuckStartYear - BaziChart.TrueSolarYear) >= 10 And yearOffset >= 10 _
And (IsStemCombination(Mid(BaziChart.LuckPillars(CInt(Math.Abs(Int((yearOffset - 10) / 10)))), 1, 1), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1)) Or IsStemCombination(Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 1, 1), Mid(BaziChart.LuckPillars(CInt(Math.Abs(Int((yearOffset - 10) / 10)))), 1, 1))) _
And IsBranchSixCombination(Mid(BaziChart.LuckPillars(CInt(Math.Abs(Int((yearOffset - 10) / 10)))), 2, 1), Mid(GetGanzhiName(BaziChart.TrueSolarYear + yearOffset), 2, 1)) Then
                CurrentElement = CurrentElement & "（此年与第" & (Int((yearOffset - 10) / 10) + 1) & "步大运天合地合）"
            End If
            ' Each year's tags stay on its own line, so tags from several pillars can share one
            ' line.
            CurrentElement &= vbCrLf
        Next
    End Sub

    ''' <summary>
    ''' Recomputes four flag arrays from scratch. All entries are first set to False, and later
    ''' checks only set entries to True, so a flag ends True when any matching rule applies.
    ''' </summary>
    Sub InitializeStemFlags()
        Dim stems(7) As String
        Dim branches(7) As String
        Dim index As Short
        For index = 0 To 2
            ColumnFlags(index) = False
        Next
        For index = 0 To 3
            BranchGodPresent(index) = False
        Next
        For index = 0 To 7
            ' Splits each of luck pillars 0..7 into its first character (stem) and second
            ' character (branch) for the element checks below.
            stems(index) = Mid(BaziChart.LuckPillars(index), 1, 1)
            branches(index) = Mid(BaziChart.LuckPillars(index), 2, 1)
            CycleFlags(index) = False
            BranchElementFlags(index) = False
        Next
        For index = 0 To 2
            ' Each of the ten labels is paired with its own FourPillarsChart switch (SpareFlag13
            ' to SpareFlag22). A column is flagged only when its label matches and that switch is
            ' on, and labels outside the ten leave it False.
            If (ColumnLabels(index) = "官" And FourPillarsChart.SpareFlag13) Or _
(ColumnLabels(index) = "杀" And FourPillarsChart.SpareFlag14) Or _
(ColumnLabels(index) = "伤" And FourPillarsChart.SpareFlag20) Or _
(ColumnLabels(index) = "食" And FourPillarsChart.SpareFlag19) Or _
(ColumnLabels(index) = "才" And FourPillarsChart.SpareFlag21) Or _
(ColumnLabels(index) = "财" And FourPillarsChart.SpareFlag22) Or _
(ColumnLabels(index) = "印" And FourPillarsChart.SpareFlag15) Or _
(ColumnLabels(index) = "枭" And FourPillarsChart.SpareFlag16) Or _
(ColumnLabels(index) = "比" And FourPillarsChart.SpareFlag17) Or _
(ColumnLabels(index) = "劫" And FourPillarsChart.SpareFlag18) Then
                ColumnFlags(index) = True
            End If
        Next
        For index = 0 To 3
            ' Applies the same label-to-switch pairing as ColumnFlags to column 1 of each of the
            ' four PillarStems rows.
            If (PillarStems(index, 1) = "官" And FourPillarsChart.SpareFlag13) Or _
(PillarStems(index, 1) = "杀" And FourPillarsChart.SpareFlag14) Or _
(PillarStems(index, 1) = "伤" And FourPillarsChart.SpareFlag20) Or _
(PillarStems(index, 1) = "食" And FourPillarsChart.SpareFlag19) Or _
(PillarStems(index, 1) = "才" And FourPillarsChart.SpareFlag21) Or _
(PillarStems(index, 1) = "财" And FourPillarsChart.SpareFlag22) Or _
(PillarStems(index, 1) = "印" And FourPillarsChart.SpareFlag15) Or _
(PillarStems(index, 1) = "枭" And FourPillarsChart.SpareFlag16) Or _
(PillarStems(index, 1) = "比" And FourPillarsChart.SpareFlag17) Or _
(PillarStems(index, 1) = "劫" And FourPillarsChart.SpareFlag18) Then
                BranchGodPresent(index) = True
            End If
        Next
        For index = 0 To 7
            ' SpareFlag23 to SpareFlag27 switch on metal, wood, water, fire and earth in that
            ' order. Each luck stem, and then each luck branch, is flagged if its element's switch
            ' is on. An element is a single value, so at most one of the five tests can match per
            ' entry.
            If (GetStemElement(stems(index)) = "金") And FourPillarsChart.SpareFlag23 Then
                CycleFlags(index) = True
            End If
            If (GetStemElement(stems(index)) = "木") And FourPillarsChart.SpareFlag24 Then
                CycleFlags(index) = True
            End If
            If (GetStemElement(stems(index)) = "水") And FourPillarsChart.SpareFlag25 Then
                CycleFlags(index) = True
            End If
            If (GetStemElement(stems(index)) = "火") And FourPillarsChart.SpareFlag26 Then
                CycleFlags(index) = True
            End If
            If (GetStemElement(stems(index)) = "土") And FourPillarsChart.SpareFlag27 Then
                CycleFlags(index) = True
            End If
            If (GetBranchElement(branches(index)) = "金") And FourPillarsChart.SpareFlag23 Then
                BranchElementFlags(index) = True
            End If
            If (GetBranchElement(branches(index)) = "木") And FourPillarsChart.SpareFlag24 Then
                BranchElementFlags(index) = True
            End If
            If (GetBranchElement(branches(index)) = "水") And FourPillarsChart.SpareFlag25 Then
                BranchElementFlags(index) = True
            End If
            If (GetBranchElement(branches(index)) = "火") And FourPillarsChart.SpareFlag26 Then
                BranchElementFlags(index) = True
            End If
            If (GetBranchElement(branches(index)) = "土") And FourPillarsChart.SpareFlag27 Then
                BranchElementFlags(index) = True
            End If
        Next
    End Sub
End Module
