' Builds ChartText for one flowing year from shared module state. It writes a header and four rows
' pairing the natal pillars in PillarNames(1) to (8) with the fetal, life palace, body palace and
' flowing-year pillars, then adds one or two luck-pillar lines. Every stem is labelled through
' GetSpiritName2 and every branch through GetSpiritName, both keyed on the flowing year's branch.
' PillarNames, FetalPillars, LifePalacePillars, LuckPillars, FlowingYear, LuckStartYear and
' FirstLuckAge must be filled before the call, since ChartText is rebuilt from them. The luck
' lines are chosen by where FlowingYear falls in ten-year steps counted from LuckStartYear.
Partial Module BaziChart

    Public Sub BuildChartText()
        Dim bodyBranch As String
        Dim bodyStem As String
        ' The body palace branch comes from the branches at PillarNames(8) and PillarNames(4), and
        ' its stem is then derived from that branch, so the branch must be computed first.
        bodyBranch = CombineBranches(PillarNames(8), PillarNames(4))
        bodyStem = GetStemName(bodyBranch)
        Dim luckCount As Integer = 0
        Dim activeLuck(1, 1) As String
        ' The flowing-year name is a two-character string: the first character is taken as the
        ' stem and the second as the branch. yearBranch is the first argument to every label
        ' lookup below.
        Dim yearPillar As String = LifeStageCalculator.GetGanzhiName(FlowingYear)
        Dim yearStem As String = Mid(yearPillar, 1, 1)
        yearPillar = LifeStageCalculator.GetGanzhiName(FlowingYear)
        Dim yearBranch As String = Mid(yearPillar, 2, 1)
        ' Unused slots stay as empty strings rather than Nothing, so the concatenations below
        ' never read an unset element.
        activeLuck(0, 0) = ""
        activeLuck(0, 1) = ""
        activeLuck(1, 0) = ""
        activeLuck(1, 1) = ""
        ' Assigning rather than appending discards any text from an earlier call before the chart
        ' is rebuilt.
        ChartText = "串宫压运： (" & CStr(FlowingYear) & "年)" & vbCrLf
        ' Each row joins a natal stem and branch from consecutive PillarNames slots: (1,2), (3,4),
        ' (5,6) and (7,8). A run of padding characters follows, and then the right-hand column.
        ChartText = ChartText & GetSpiritName2(yearBranch, PillarNames(1)) & " " & PillarNames(1) & PillarNames(2) & " " & GetSpiritName(yearBranch, PillarNames(2)) & ChrW(12288) & ChrW(12288) & ChrW(12288) & ChrW(12288) & "胎元：" & GetSpiritName2(yearBranch, FetalPillars(0)) & " " & FetalPillars(0) & FetalPillars(1) & " " & GetSpiritName(yearBranch, FetalPillars(1)) & vbCrLf
        ChartText = ChartText & GetSpiritName2(yearBranch, PillarNames(3)) & " " & PillarNames(3) & PillarNames(4) & " " & GetSpiritName(yearBranch, PillarNames(4)) & ChrW(12288) & ChrW(12288) & ChrW(12288) & ChrW(12288) & "命宫：" & GetSpiritName2(yearBranch, LifePalacePillars(0)) & " " & LifePalacePillars(0) & LifePalacePillars(1) & " " & GetSpiritName(yearBranch, LifePalacePillars(1)) & vbCrLf
        ChartText = ChartText & GetSpiritName2(yearBranch, PillarNames(5)) & " " & PillarNames(5) & PillarNames(6) & " " & GetSpiritName(yearBranch, PillarNames(6)) & ChrW(12288) & ChrW(12288) & ChrW(12288) & ChrW(12288) & "身宫：" & GetSpiritName2(yearBranch, bodyStem) & " " & bodyStem & bodyBranch & " " & GetSpiritName(yearBranch, bodyBranch) & vbCrLf
        ChartText = ChartText & GetSpiritName2(yearBranch, PillarNames(7)) & " " & PillarNames(7) & PillarNames(8) & " " & GetSpiritName(yearBranch, PillarNames(8)) & ChrW(12288) & ChrW(12288) & ChrW(12288) & ChrW(12288) & "流年：" & GetSpiritName2(yearBranch, yearStem) & " " & yearStem & yearBranch & " " & GetSpiritName(yearBranch, yearBranch) & vbCrLf
        ' When FirstLuckAge is 0 the first luck pillar starts right on LuckStartYear, so only
        ' LuckPillars(0) is shown.
        If (FlowingYear = LuckStartYear And FirstLuckAge = 0S) Then
            luckCount = 1
            activeLuck(0, 0) = Mid(LuckPillars(0), 1, 1)
            activeLuck(0, 1) = Mid(LuckPillars(0), 2, 1)
        End If

        ' With FirstLuckAge above 0, the pillar from PillarNames(3) and PillarNames(4) runs up to the
        ' start year and overlaps LuckPillars(0) on that year.
        If (FlowingYear = LuckStartYear And FirstLuckAge > 0S) Then
            luckCount = 2
            activeLuck(0, 0) = PillarNames(3)
            activeLuck(0, 1) = PillarNames(4)
            activeLuck(1, 0) = Mid(LuckPillars(0), 1, 1)
            activeLuck(1, 1) = Mid(LuckPillars(0), 2, 1)
        End If

        ' Before the start year with FirstLuckAge 0, no block matches, luckCount stays 0 and no luck
        ' line is written.
        If (FlowingYear < LuckStartYear And FirstLuckAge > 0S) Then
            ' Before the start year, the pillar from PillarNames(3) and PillarNames(4) stands in
            ' as the only luck line.
            luckCount = 1
            activeLuck(0, 0) = PillarNames(3)
            activeLuck(0, 1) = PillarNames(4)
        End If
        ' On a boundary year the outgoing and incoming pillars are both shown. For example, with
        ' LuckStartYear 1994 and FlowingYear 2004, LuckPillars(0) and LuckPillars(1) are shown.
        If (FlowingYear = (LuckStartYear + 10)) Then
            luckCount = 2
            activeLuck(0, 0) = Mid(LuckPillars(0), 1, 1)
            activeLuck(0, 1) = Mid(LuckPillars(0), 2, 1)
            activeLuck(1, 0) = Mid(LuckPillars(1), 1, 1)
            activeLuck(1, 1) = Mid(LuckPillars(1), 2, 1)
        End If
        ' For example, with LuckStartYear 1994 and FlowingYear 2014 this block matches and shows
        ' LuckPillars(1) followed by LuckPillars(2). Each later boundary block moves one index
        ' further.
        If (FlowingYear = (LuckStartYear + 20)) Then
            luckCount = 2
            activeLuck(0, 0) = Mid(LuckPillars(1), 1, 1)
            activeLuck(0, 1) = Mid(LuckPillars(1), 2, 1)
            activeLuck(1, 0) = Mid(LuckPillars(2), 1, 1)
            activeLuck(1, 1) = Mid(LuckPillars(2), 2, 1)
        End If
        If (FlowingYear = (LuckStartYear + 30)) Then
            luckCount = 2
            activeLuck(0, 0) = Mid(LuckPillars(2), 1, 1)
            activeLuck(0, 1) = Mid(LuckPillars(2), 2, 1)
            activeLuck(1, 0) = Mid(LuckPillars(3), 1, 1)
            activeLuck(1, 1) = Mid(LuckPillars(3), 2, 1)
        End If
        If (FlowingYear = (LuckStartYear + 40)) Then
            luckCount = 2
            activeLuck(0, 0) = Mid(LuckPillars(3), 1, 1)
            activeLuck(0, 1) = Mid(LuckPillars(3), 2, 1)
            activeLuck(1, 0) = Mid(LuckPillars(4), 1, 1)
            activeLuck(1, 1) = Mid(LuckPillars(4), 2, 1)
        End If
        If (FlowingYear = (LuckStartYear + 50)) Then
            luckCount = 2
            activeLuck(0, 0) = Mid(LuckPillars(4), 1, 1)
            activeLuck(0, 1) = Mid(LuckPillars(4), 2, 1)
            activeLuck(1, 0) = Mid(LuckPillars(5), 1, 1)
            activeLuck(1, 1) = Mid(LuckPillars(5), 2, 1)
        End If
        If (FlowingYear = (LuckStartYear + 60)) Then
            luckCount = 2
            activeLuck(0, 0) = Mid(LuckPillars(5), 1, 1)
            activeLuck(0, 1) = Mid(LuckPillars(5), 2, 1)
            activeLuck(1, 0) = Mid(LuckPillars(6), 1, 1)
            activeLuck(1, 1) = Mid(LuckPillars(6), 2, 1)
        End If
        ' The last boundary reads LuckPillars(7), so LuckPillars needs at least eight entries
        ' whenever FlowingYear reaches LuckStartYear + 70.
        If (FlowingYear = (LuckStartYear + 70)) Then
            luckCount = 2
            activeLuck(0, 0) = Mid(LuckPillars(6), 1, 1)
            activeLuck(0, 1) = Mid(LuckPillars(6), 2, 1)
            activeLuck(1, 0) = Mid(LuckPillars(7), 1, 1)
            activeLuck(1, 1) = Mid(LuckPillars(7), 2, 1)
        End If

        ' Strictly between two boundaries, only one pillar is active. With LuckStartYear 1994,
        ' FlowingYear 2008 picks LuckPillars(1). The equality tests above and these ranges never
        ' overlap, so the order of the blocks does not change the result.
        If (FlowingYear > LuckStartYear And FlowingYear < (LuckStartYear + 10)) Then
            ' Both ends of this range are exclusive. The end years are handled by the start-year
            ' blocks and the +10 boundary block.
            luckCount = 1
            activeLuck(0, 0) = Mid(LuckPillars(0), 1, 1)
            activeLuck(0, 1) = Mid(LuckPillars(0), 2, 1)
        End If
        If (FlowingYear > (LuckStartYear + 10) And FlowingYear < (LuckStartYear + 20)) Then
            luckCount = 1
            activeLuck(0, 0) = Mid(LuckPillars(1), 1, 1)
            activeLuck(0, 1) = Mid(LuckPillars(1), 2, 1)
        End If
        If (FlowingYear > (LuckStartYear + 20) And FlowingYear < (LuckStartYear + 30)) Then
            luckCount = 1
            activeLuck(0, 0) = Mid(LuckPillars(2), 1, 1)
            activeLuck(0, 1) = Mid(LuckPillars(2), 2, 1)
        End If
        If (FlowingYear > (LuckStartYear + 30) And FlowingYear < (LuckStartYear + 40)) Then
            luckCount = 1
            activeLuck(0, 0) = Mid(LuckPillars(3), 1, 1)
            activeLuck(0, 1) = Mid(LuckPillars(3), 2, 1)
        End If
        If (FlowingYear > (LuckStartYear + 40) And FlowingYear < (LuckStartYear + 50)) Then
            luckCount = 1
            activeLuck(0, 0) = Mid(LuckPillars(4), 1, 1)
            activeLuck(0, 1) = Mid(LuckPillars(4), 2, 1)
        End If
        If (FlowingYear > (LuckStartYear + 50) And FlowingYear < (LuckStartYear + 60)) Then
            luckCount = 1
            activeLuck(0, 0) = Mid(LuckPillars(5), 1, 1)
            activeLuck(0, 1) = Mid(LuckPillars(5), 2, 1)
        End If
        If (FlowingYear > (LuckStartYear + 60) And FlowingYear < (LuckStartYear + 70)) Then
            luckCount = 1
            activeLuck(0, 0) = Mid(LuckPillars(6), 1, 1)
            activeLuck(0, 1) = Mid(LuckPillars(6), 2, 1)
        End If
        ' There is no upper bound here. Any year past LuckStartYear + 70 keeps showing
        ' LuckPillars(7), for example FlowingYear 2080 with LuckStartYear 1994.
        If (FlowingYear > (LuckStartYear + 70)) Then
            luckCount = 1
            activeLuck(0, 0) = Mid(LuckPillars(7), 1, 1)
            activeLuck(0, 1) = Mid(LuckPillars(7), 2, 1)
        End If

        ' When luckCount is 0, neither block runs and the chart ends after the flowing-year row.
        ' The leading spaces line the luck label up under the right-hand column.
        If (luckCount = 1) Then
            ChartText = ChartText & "  　　　　　　　　　　大运：" & GetSpiritName2(yearBranch, activeLuck(0, 0)) & " " & activeLuck(0, 0) & activeLuck(0, 1) & " " & GetSpiritName(yearBranch, activeLuck(0, 1)) & vbCrLf
        End If
        If (luckCount = 2) Then
            ' Row 0 holds the outgoing pillar and row 1 the incoming one, so the earlier pillar is
            ' always printed first.
            ChartText = ChartText & "  　　　　　　　　　　大运：" & GetSpiritName2(yearBranch, activeLuck(0, 0)) & " " & activeLuck(0, 0) & activeLuck(0, 1) & " " & GetSpiritName(yearBranch, activeLuck(0, 1)) & vbCrLf & "  　　　　　　　　　　大运：" & GetSpiritName2(yearBranch, activeLuck(1, 0)) & " " & activeLuck(1, 0) & activeLuck(1, 1) & " " & GetSpiritName(yearBranch, activeLuck(1, 1)) & vbCrLf
        End If
    End Sub
End Module
