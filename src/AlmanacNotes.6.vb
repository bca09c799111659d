' Builds a plain-text list of dates in the chart's current year whose day stem-branch name matches
' one of three names taken from BaziChart, and picks a base year from the chart's year pillar.
' BuildImportantDays writes a year header into ImportantDaysText, calls
' BaziChart.BuildPillarConflicts, scans day offsets from 1 January with GetStemBranchName, then
' appends each hit as a date and its name. GetStemBranchName picks its starting point from
' BaziChart.CurrentYear, so both routines depend on that shared year. UpdateChosenDay separately
' compares three candidate years against PillarNames(1) and (2) and stores the match in BaseYear.
Partial Module AlmanacNotes

    ''' <summary>
    ''' Results go into the shared ImportantDaysText rather than being returned; for a supported
    ''' year the header assignment replaces any earlier text, and the dates are then appended after
    ''' it.
    ''' </summary>
    Public Sub BuildImportantDays()
        Dim count As Short
        ' Holds matching day offsets in slots 1 to count - 1; slot 0 is never written. Each target
        ' name recurs every 60 days, so over the 367 offsets it matches at most 7 times, and three
        ' targets give at most 21 entries.
        Dim days(50) As Short
        ' Only years 2007 to 2020 set a header. Any other CurrentYear, a year GetStemBranchName does
        ' not know, leaves the previous text in place and returns before the search, appending no dates.
        If BaziChart.CurrentYear = 2007 Then ImportantDaysText = "2007年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If BaziChart.CurrentYear = 2008 Then ImportantDaysText = "2008年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If BaziChart.CurrentYear = 2009 Then ImportantDaysText = "2009年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If BaziChart.CurrentYear = 2010 Then ImportantDaysText = "2010年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If BaziChart.CurrentYear = 2011 Then ImportantDaysText = "2011年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If BaziChart.CurrentYear = 2012 Then ImportantDaysText = "2012年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If BaziChart.CurrentYear = 2013 Then ImportantDaysText = "2013年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If BaziChart.CurrentYear = 2014 Then ImportantDaysText = "2014年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If BaziChart.CurrentYear = 2015 Then ImportantDaysText = "2015年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If BaziChart.CurrentYear = 2016 Then ImportantDaysText = "2016年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If BaziChart.CurrentYear = 2017 Then ImportantDaysText = "2017年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If BaziChart.CurrentYear = 2018 Then ImportantDaysText = "2018年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If BaziChart.CurrentYear = 2019 Then ImportantDaysText = "2019年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If BaziChart.CurrentYear = 2020 Then ImportantDaysText = "2020年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        ' Runs for every year, including those that leave on the next line; GridTableA is compared
        ' only after this call.
        BaziChart.BuildPillarConflicts()
        If BaziChart.CurrentYear < 2007 Or BaziChart.CurrentYear > 2020 Then Exit Sub
        ' The output loops read only slots 1 to count - 1, so zeroed slots past count are never
        ' printed.
        For day As Short = 1 To 50
            days(day) = 0
        Next
        count = 1
        ' Offsets 0 to 366 cover every day of a leap year. The three checks are independent, so an
        ' offset matching more than one target, for instance when GridTableA(1, 3) equals
        ' GridTableA(2, 3), is stored and printed once per match. Entries stay in ascending offset
        ' order.
        For day As Short = 0 To 366
            If GetStemBranchName(day) = BaziChart.GridTableA(1, 3) Then
                days(count) = day
                count += 1
            End If

            If GetStemBranchName(day) = BaziChart.GridTableA(2, 3) Then
                days(count) = day
                count += 1
            End If

            ' Unlike the first two targets, which are read whole from the grid, this one is built
            ' by joining PillarNames(5) and PillarNames(6).
            If GetStemBranchName(day) = BaziChart.PillarNames(5) & BaziChart.PillarNames(6) Then
                days(count) = day
                count += 1
            End If
        Next
        ' Each supported year repeats the same loop with its own 1 January base. DateAdd adds the
        ' stored offset to that date, so for 2007 offset 31 prints 2007-02-01, followed by a
        ' full-width space and the name recomputed from the offset, since days keeps only offsets.
        If BaziChart.CurrentYear = 2007 Then
            For day As Short = 1 To count - 1
                ImportantDaysText = ImportantDaysText & Format(DateAdd(DateInterval.Day, days(day), #1/1/2007#), "yyyy-MM-dd") & "　" & GetStemBranchName(days(day)) & vbCrLf
            Next
        End If
        If BaziChart.CurrentYear = 2008 Then
            For day As Short = 1 To count - 1
                ImportantDaysText = ImportantDaysText & Format(DateAdd(DateInterval.Day, days(day), #1/1/2008#), "yyyy-MM-dd") & "　" & GetStemBranchName(days(day)) & vbCrLf
            Next
        End If
        If BaziChart.CurrentYear = 2009 Then
            For day As Short = 1 To count - 1
                ImportantDaysText = ImportantDaysText & Format(DateAdd(DateInterval.Day, days(day), #1/1/2009#), "yyyy-MM-dd") & "　" & GetStemBranchName(days(day)) & vbCrLf
            Next
        End If
        If BaziChart.CurrentYear = 2010 Then
            For day As Short = 1 To count - 1
                ImportantDaysText = ImportantDaysText & Format(DateAdd(DateInterval.Day, days(day), #1/1/2010#), "yyyy-MM-dd") & "　" & GetStemBranchName(days(day)) & vbCrLf
            Next
        End If
        If BaziChart.CurrentYear = 2011 Then
            For day As Short = 1 To count - 1
                ImportantDaysText = ImportantDaysText & Format(DateAdd(DateInterval.Day, days(day), #1/1/2011#), "yyyy-MM-dd") & "　" & GetStemBranchName(days(day)) & vbCrLf
            Next
        End If
        If BaziChart.CurrentYear = 2012 Then
            For day As Short = 1 To count - 1
                ImportantDaysText = ImportantDaysText & Format(DateAdd(DateInterval.Day, days(day), #1/1/2012#), "yyyy-MM-dd") & "　" & GetStemBranchName(days(day)) & vbCrLf
            Next
        End If
        If BaziChart.CurrentYear = 2013 Then
            For day As Short = 1 To count - 1
                ImportantDaysText = ImportantDaysText & Format(DateAdd(DateInterval.Day, days(day), #1/1/2013#), "yyyy-MM-dd") & "　" & GetStemBranchName(days(day)) & vbCrLf
            Next
        End If
        If BaziChart.CurrentYear = 2014 Then
            For day As Short = 1 To count - 1
                ImportantDaysText = ImportantDaysText & Format(DateAdd(DateInterval.Day, days(day), #1/1/2014#), "yyyy-MM-dd") & "　" & GetStemBranchName(days(day)) & vbCrLf
            Next
        End If
        If BaziChart.CurrentYear = 2015 Then
            For day As Short = 1 To count - 1
                ImportantDaysText = ImportantDaysText & Format(DateAdd(DateInterval.Day, days(day), #1/1/2015#), "yyyy-MM-dd") & "　" & GetStemBranchName(days(day)) & vbCrLf
            Next
        End If
        If BaziChart.CurrentYear = 2016 Then
            For day As Short = 1 To count - 1
                ImportantDaysText = ImportantDaysText & Format(DateAdd(DateInterval.Day, days(day), #1/1/2016#), "yyyy-MM-dd") & "　" & GetStemBranchName(days(day)) & vbCrLf
            Next
        End If
        If BaziChart.CurrentYear = 2017 Then
            For day As Short = 1 To count - 1
                ImportantDaysText = ImportantDaysText & Format(DateAdd(DateInterval.Day, days(day), #1/1/2017#), "yyyy-MM-dd") & "　" & GetStemBranchName(days(day)) & vbCrLf
            Next
        End If
        If BaziChart.CurrentYear = 2018 Then
            For day As Short = 1 To count - 1
                ImportantDaysText = ImportantDaysText & Format(DateAdd(DateInterval.Day, days(day), #1/1/2018#), "yyyy-MM-dd") & "　" & GetStemBranchName(days(day)) & vbCrLf
            Next
        End If
        If BaziChart.CurrentYear = 2019 Then
            For day As Short = 1 To count - 1
                ImportantDaysText = ImportantDaysText & Format(DateAdd(DateInterval.Day, days(day), #1/1/2019#), "yyyy-MM-dd") & "　" & GetStemBranchName(days(day)) & vbCrLf
            Next
        End If
        If BaziChart.CurrentYear = 2020 Then
            For day As Short = 1 To count - 1
                ImportantDaysText = ImportantDaysText & Format(DateAdd(DateInterval.Day, days(day), #1/1/2020#), "yyyy-MM-dd") & "　" & GetStemBranchName(days(day)) & vbCrLf
            Next
        End If
    End Sub
    ''' <summary>
    ''' Maps a day offset from 1 January of the year in BaziChart.CurrentYear to its stem-branch name.
    ''' Stem cycles mod 10 and branch mod 12, so a name repeats every 60 days. For 2007, offset 0
    ''' gives stem 2 and branch 8, and offset 8 gives stem 10 mod 10 = 0, stored as 10.
    ''' </summary>
    Public Function GetStemBranchName(ByRef dayOffset As Short) As String
        ' Stem and branch start at 0, so a year outside 2007 to 2020 matches no block and falls
        ' through to the zero checks, returning HeavenlyStems(10) & EarthlyBranches(12) for every
        ' offset. dayOffset is read but never assigned.
        Dim stem, branch As Short
        ' Each year's two constants equal the previous year's advanced by that year's length: 2008
        ' has 366 days, 366 Mod 10 = 6 and 366 Mod 12 = 6, so 2008's 7 and 1 become 2009's 3 and
        ' 7. A further year's pair follows the same way.
        If BaziChart.CurrentYear = 2007 Then
            stem = (dayOffset + 2) Mod 10
            branch = (dayOffset + 8) Mod 12
        End If
        If BaziChart.CurrentYear = 2008 Then
            stem = (dayOffset + 7) Mod 10
            branch = (dayOffset + 1) Mod 12
        End If
        If BaziChart.CurrentYear = 2009 Then
            stem = (dayOffset + 3) Mod 10
            branch = (dayOffset + 7) Mod 12
        End If
        If BaziChart.CurrentYear = 2010 Then
            stem = (dayOffset + 8) Mod 10
            branch = (dayOffset + 12) Mod 12
        End If
        If BaziChart.CurrentYear = 2011 Then
            stem = (dayOffset + 3) Mod 10
            branch = (dayOffset + 5) Mod 12
        End If
        If BaziChart.CurrentYear = 2012 Then
            stem = (dayOffset + 8) Mod 10
            branch = (dayOffset + 10) Mod 12
        End If
        If BaziChart.CurrentYear = 2013 Then
            stem = (dayOffset + 4) Mod 10
            branch = (dayOffset + 4) Mod 12
        End If
        If BaziChart.CurrentYear = 2014 Then
            stem = (dayOffset + 9) Mod 10
            branch = (dayOffset + 9) Mod 12
        End If
        If BaziChart.CurrentYear = 2015 Then
            stem = (dayOffset + 4) Mod 10
            branch = (dayOffset + 2) Mod 12
        End If
        If BaziChart.CurrentYear = 2016 Then
            stem = (dayOffset + 9) Mod 10
            branch = (dayOffset + 7) Mod 12
        End If
        If BaziChart.CurrentYear = 2017 Then
            stem = (dayOffset + 5) Mod 10
            branch = (dayOffset + 1) Mod 12
        End If
        If BaziChart.CurrentYear = 2018 Then
            stem = (dayOffset + 10) Mod 10
            branch = (dayOffset + 6) Mod 12
        End If
        If BaziChart.CurrentYear = 2019 Then
            stem = (dayOffset + 5) Mod 10
            branch = (dayOffset + 11) Mod 12
        End If
        If BaziChart.CurrentYear = 2020 Then
            stem = (dayOffset + 10) Mod 10
            branch = (dayOffset + 4) Mod 12
        End If
        ' Turns the 0 from Mod into the last index, so HeavenlyStems is read at 1 to 10 and
        ' EarthlyBranches at 1 to 12. For 2010 offset 0, branch (0 + 12) Mod 12 = 0 becomes 12.
        If stem = 0 Then stem = 10
        If branch = 0 Then branch = 12
        Return BaziChart.HeavenlyStems(stem) & BaziChart.EarthlyBranches(branch)
    End Function
    ''' <summary>
    ''' Sets BaseYear to whichever candidate year has the ganzhi name formed by PillarNames(1) and
    ''' PillarNames(2). The checks run in order and a later match overwrites an earlier one, so
    ''' LunarBirthYear - 1 wins over LunarBirthYear, which wins over TrueSolarYear; with no match
    ''' BaseYear keeps its previous value.
    ''' </summary>
    Public Sub UpdateChosenDay()
        If LifeStageCalculator.GetGanzhiName(BaziChart.TrueSolarYear) = BaziChart.PillarNames(1) & BaziChart.PillarNames(2) Then BaseYear = BaziChart.TrueSolarYear
        If LifeStageCalculator.GetGanzhiName(BaziChart.LunarBirthYear) = BaziChart.PillarNames(1) & BaziChart.PillarNames(2) Then BaseYear = BaziChart.LunarBirthYear
        If LifeStageCalculator.GetGanzhiName(BaziChart.LunarBirthYear - 1) = BaziChart.PillarNames(1) & BaziChart.PillarNames(2) Then BaseYear = BaziChart.LunarBirthYear - 1
    End Sub
End Module
