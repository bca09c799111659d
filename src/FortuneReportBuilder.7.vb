' Builds the yearly-fortune section of the report as one string in ReportText. It first clears
' four of the per-year slot arrays. It then runs the section builders that fill them, only one
' builder in brief mode. It then walks year offsets 0 to 79 in ten-year blocks, each gated by its
' own BaziChart flag. For each offset it writes either a short calm-year line or all detail slots
' joined together, then optionally the star notes and a minor-luck line. The slot arrays and
' ReportText are shared module state, so the builders must run after the clearing loop and before
' the text is assembled.
Option Strict Off
Option Explicit On

Partial Module FortuneReportBuilder

    ''' <summary>
    ''' Fills the year slots through the section builders, then writes the yearly-fortune section
    ''' into ReportText. There are up to eight ten-year groups, and each prints only when its own
    ''' flag, ShowYearFortuneAges1To10 to ShowYearFortuneAges71To80, is set.
    ''' </summary>
    Public Sub BuildFortuneReport3()
        ' Both arrays have bounds 0 to 100, and the loop below fills only offsets 0 to 79.
        Dim tgs(100) As String
        Dim dzs(100) As String
        Dim inttemp As Short

        For inttemp = 0 To 79
            Dim tg1 As Short
            Dim dz1 As Short

            ' The stem index is advanced by the offset and wrapped into 1 to 10. A start index of
            ' 7 at offset 5 gives 12, and 12 Mod 10 = 2. At offset 13 it gives 20 Mod 10 = 0,
            ' which the next line turns into 10. A sum of exactly 10 is left as is.
            tg1 = BaziChart.GetStemIndex(BaziChart.PillarNames(1)) + inttemp
            If tg1 > 10 Then tg1 = tg1 Mod 10
            If tg1 = 0 Then tg1 = 10

            ' Branches wrap the same way into 1 to 12. Start 11 at offset 13 gives 24 Mod 12 = 0,
            ' which is mapped to 12. Start 11 at offset 3 gives 14 Mod 12 = 2.
            dz1 = BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) + inttemp
            If dz1 > 12 Then dz1 = dz1 Mod 12
            If dz1 = 0 Then dz1 = 12

            ' Both name tables are read with the wrapped 1-based index, so this loop never reads
            ' index 0 of either table.
            dzs(inttemp) = BaziChart.EarthlyBranches(dz1)
            tgs(inttemp) = BaziChart.HeavenlyStems(tg1)
        Next inttemp

        ' The bound 101 - 1 runs the loop from 1 to 100, clearing indices 0 to 99, so each of
        ' these four arrays needs at least 100 slots. PrimaryValues and SecondaryValues are not
        ' reset here.
        For inttemp = 1 To 101 - 1
            TertiaryValues(inttemp - 1) = ""
            QuaternaryValues(inttemp - 1) = ""
            QuinaryValues(inttemp - 1) = ""
            SenaryValues(inttemp - 1) = ""
        Next inttemp

        ' With UseBriefYearFortune set, only BuildFortuneReport runs, so slots the other three
        ' builders would fill stay at the empty values set above.
        If BaziChart.UseBriefYearFortune = True Then
            ' BuildFortuneReport is called in both branches, and always before the other builders.
            BuildFortuneReport()
        Else
            BuildFortuneReport()
            BuildFortuneReport2()
            GenerateYearlyNotes()
            BuildYearlyFortunes()
        End If

        ' ReportText is cleared only after the builders return, so this section starts from an
        ' empty string on every call and is assembled from the slot arrays and chart data.
        ReportText = ""
        ReportText = ReportText & "十、流年运程：" & "（走过的已经都走了，要来的也正在来着。人生短暂，珍爱时光）" & vbCrLf

        If BaziChart.ShowYearFortuneAges1To10 = True Then
            For inttemp = 0 To 9
                ' And binds tighter than Or, so a year counts as calm in two cases. In the first,
                ' all four detail slots are blank. In the second, Quinary and Senary are blank and
                ' Quaternary is non-blank, shorter than 20 characters after trimming, and has 运(
                ' at positions 5 and 6, where Mid$ reads the untrimmed value. In the second case
                ' Tertiary may hold text, yet it is left out of the calm line.
                If Trim$(TertiaryValues(inttemp)) = "" And Trim$(QuaternaryValues(inttemp)) = "" And Trim$(QuinaryValues(inttemp)) = "" And Trim$(SenaryValues(inttemp)) = "" _
                    Or (Trim$(QuaternaryValues(inttemp)) <> "" And Mid$(QuaternaryValues(inttemp), 5, 2) = "运(") And Len(Trim$(QuaternaryValues(inttemp))) < 20 And Trim$(QuinaryValues(inttemp)) = "" And Trim$(SenaryValues(inttemp)) = "" Then
                    ' The calm line keeps Secondary, Primary and Quaternary, then appends the
                    ' fixed calm-year phrase and one line break. For a fully blank year,
                    ' Quaternary adds nothing.
                    ReportText = ReportText & SecondaryValues(inttemp) & _
                    PrimaryValues(inttemp) & _
                    QuaternaryValues(inttemp) & "　　此年平顺。" & vbCrLf
                Else
                    ' Here the slots are joined with no separator and no trailing line break, so
                    ' any break comes from the slot text itself or from the steps below.
                    ReportText = ReportText & SecondaryValues(inttemp) & PrimaryValues(inttemp) & TertiaryValues(inttemp) & QuaternaryValues(inttemp) & QuinaryValues(inttemp) & SenaryValues(inttemp)
                End If

                ' Star notes follow the year text directly, before the minor-luck line or the
                ' closing line break.
                If BaziChart.ShowYearFortuneStars Then
                    ReportText = ReportText & StarRules.YearStarNotes(inttemp)
                End If
                If BaziChart.ShowMinorLuck Then
                    ' With Option Strict Off, & converts the sum BaseYear + offset to text, so
                    ' offset 3 prints the year BaseYear + 3 ahead of the minor-luck label.
                    ReportText = ReportText & "　　" & (AlmanacNotes.BaseYear + inttemp) & "小运："
                    ' LongTextA and LongTextB are read one index ahead of the offset, so offset 0
                    ' reads index 1, while StemSet and BranchSet are read at the offset itself.
                    ' The two line breaks leave a blank line after each year.
                    ReportText = ReportText & BaziChart.LongTextA(inttemp + 1) & BaziChart.LongTextB(inttemp + 1) & "（" & LifeStageCalculator.StemSet(inttemp) & LifeStageCalculator.BranchSet(inttemp) & "）" & vbCrLf & vbCrLf
                Else
                    ' Without the minor-luck line, each year ends with a single line break.
                    ReportText = ReportText & vbCrLf
                End If
            Next inttemp
        End If

        ' Covers offsets 10 to 19. The same layout repeats for each later decade under
        ' ShowYearFortuneAges11To20 to ShowYearFortuneAges71To80. The detailed branch puts a line
        ' break between Tertiary and Quaternary, and the minor-luck line has no StemSet and
        ' BranchSet pair.
        If BaziChart.ShowYearFortuneAges11To20 = True Then
            ' This applies the same calm-year test and slot order as the first block to offsets 10
            ' to 19.
            For inttemp = 10 To 19
                If Trim$(TertiaryValues(inttemp)) = "" And Trim$(QuaternaryValues(inttemp)) = "" And Trim$(QuinaryValues(inttemp)) = "" And Trim$(SenaryValues(inttemp)) = "" _
                    Or (Trim$(QuaternaryValues(inttemp)) <> "" And Mid$(QuaternaryValues(inttemp), 5, 2) = "运(") And Len(Trim$(QuaternaryValues(inttemp))) < 20 And Trim$(QuinaryValues(inttemp)) = "" And Trim$(SenaryValues(inttemp)) = "" Then
                    ReportText = ReportText & SecondaryValues(inttemp) & PrimaryValues(inttemp) & QuaternaryValues(inttemp) & "　　此年平顺。" & vbCrLf
                Else
                    ReportText = ReportText & SecondaryValues(inttemp) & PrimaryValues(inttemp) & TertiaryValues(inttemp) & vbCrLf & QuaternaryValues(inttemp) & QuinaryValues(inttemp) & SenaryValues(inttemp)
                End If

                If BaziChart.ShowYearFortuneStars Then
                    ReportText = ReportText & StarRules.YearStarNotes(inttemp)
                End If
                If BaziChart.ShowMinorLuck Then
                    ' Labels run from BaseYear + 10 to BaseYear + 19, and LongTextA and LongTextB
                    ' are read at indices 11 to 20.
                    ReportText = ReportText & "　　" & (AlmanacNotes.BaseYear + inttemp) & "小运："
                    ReportText = ReportText & BaziChart.LongTextA(inttemp + 1) & BaziChart.LongTextB(inttemp + 1) & vbCrLf & vbCrLf
                Else
                    ReportText = ReportText & vbCrLf
                End If
            Next inttemp
        End If

        ' Offsets 20 to 29 print only under ShowYearFortuneAges21To30. A block whose flag is off
        ' is skipped with no placeholder, so the next enabled block follows it directly.
        If BaziChart.ShowYearFortuneAges21To30 = True Then
            For inttemp = 20 To 29
                If Trim$(TertiaryValues(inttemp)) = "" And Trim$(QuaternaryValues(inttemp)) = "" And Trim$(QuinaryValues(inttemp)) = "" And Trim$(SenaryValues(inttemp)) = "" _
                    Or (Trim$(QuaternaryValues(inttemp)) <> "" And Mid$(QuaternaryValues(inttemp), 5, 2) = "运(") And Len(Trim$(QuaternaryValues(inttemp))) < 20 And Trim$(QuinaryValues(inttemp)) = "" And Trim$(SenaryValues(inttemp)) = "" Then
                    ReportText = ReportText & SecondaryValues(inttemp) & PrimaryValues(inttemp) & QuaternaryValues(inttemp) & "　　此年平顺。" & vbCrLf
                Else
                    ReportText = ReportText & SecondaryValues(inttemp) & PrimaryValues(inttemp) & TertiaryValues(inttemp) & vbCrLf & QuaternaryValues(inttemp) & QuinaryValues(inttemp) & SenaryValues(inttemp)
                End If

                If BaziChart.ShowYearFortuneStars Then
                    ReportText = ReportText & StarRules.YearStarNotes(inttemp)
                End If
                If BaziChart.ShowMinorLuck Then
                    ReportText = ReportText & "　　" & (AlmanacNotes.BaseYear + inttemp) & "小运："
                    ReportText = ReportText & BaziChart.LongTextA(inttemp + 1) & BaziChart.LongTextB(inttemp + 1) & vbCrLf & vbCrLf
                Else
                    ReportText = ReportText & vbCrLf
                End If
            Next inttemp
        End If

        ' Offsets 30 to 39. The blocks run in ascending order, so enabled blocks appear in age
        ' order in ReportText.
        If BaziChart.ShowYearFortuneAges31To40 = True Then
            For inttemp = 30 To 39
                If Trim$(TertiaryValues(inttemp)) = "" And Trim$(QuaternaryValues(inttemp)) = "" And Trim$(QuinaryValues(inttemp)) = "" And Trim$(SenaryValues(inttemp)) = "" _
                    Or (Trim$(QuaternaryValues(inttemp)) <> "" And Mid$(QuaternaryValues(inttemp), 5, 2) = "运(") And Len(Trim$(QuaternaryValues(inttemp))) < 20 And Trim$(QuinaryValues(inttemp)) = "" And Trim$(SenaryValues(inttemp)) = "" Then
                    ReportText = ReportText & SecondaryValues(inttemp) & PrimaryValues(inttemp) & QuaternaryValues(inttemp) & "　　此年平顺。" & vbCrLf
                Else
                    ReportText = ReportText & SecondaryValues(inttemp) & PrimaryValues(inttemp) & TertiaryValues(inttemp) & vbCrLf & QuaternaryValues(inttemp) & QuinaryValues(inttemp) & SenaryValues(inttemp)
                End If

                If BaziChart.ShowYearFortuneStars Then
                    ReportText = ReportText & StarRules.YearStarNotes(inttemp)
                End If
                If BaziChart.ShowMinorLuck Then
                    ReportText = ReportText & "　　" & (AlmanacNotes.BaseYear + inttemp) & "小运："
                    ReportText = ReportText & BaziChart.LongTextA(inttemp + 1) & BaziChart.LongTextB(inttemp + 1) & vbCrLf & vbCrLf
                Else
                    ReportText = ReportText & vbCrLf
                End If
            Next inttemp
        End If

        ' Offsets 40 to 49. The minor-luck line here reads LongTextA and LongTextB at indices 41
        ' to 50.
        If BaziChart.ShowYearFortuneAges41To50 = True Then
            For inttemp = 40 To 49
                If Trim$(TertiaryValues(inttemp)) = "" And Trim$(QuaternaryValues(inttemp)) = "" And Trim$(QuinaryValues(inttemp)) = "" And Trim$(SenaryValues(inttemp)) = "" _
                    Or (Trim$(QuaternaryValues(inttemp)) <> "" And Mid$(QuaternaryValues(inttemp), 5, 2) = "运(") And Len(Trim$(QuaternaryValues(inttemp))) < 20 And Trim$(QuinaryValues(inttemp)) = "" And Trim$(SenaryValues(inttemp)) = "" Then
                    ReportText = ReportText & SecondaryValues(inttemp) & PrimaryValues(inttemp) & QuaternaryValues(inttemp) & "　　此年平顺。" & vbCrLf
                Else
                    ReportText = ReportText & SecondaryValues(inttemp) & PrimaryValues(inttemp) & TertiaryValues(inttemp) & vbCrLf & QuaternaryValues(inttemp) & QuinaryValues(inttemp) & SenaryValues(inttemp)
                End If

                If BaziChart.ShowYearFortuneStars Then
                    ReportText = ReportText & StarRules.YearStarNotes(inttemp)
                End If
                If BaziChart.ShowMinorLuck Then
                    ReportText = ReportText & "　　" & (AlmanacNotes.BaseYear + inttemp) & "小运："
                    ReportText = ReportText & BaziChart.LongTextA(inttemp + 1) & BaziChart.LongTextB(inttemp + 1) & vbCrLf & vbCrLf
                Else
                    ReportText = ReportText & vbCrLf
                End If
            Next inttemp
        End If

        ' Offsets 50 to 59, with year labels from BaseYear + 50 to BaseYear + 59.
        If BaziChart.ShowYearFortuneAges51To60 = True Then
            For inttemp = 50 To 59
                If Trim$(TertiaryValues(inttemp)) = "" And Trim$(QuaternaryValues(inttemp)) = "" And Trim$(QuinaryValues(inttemp)) = "" And Trim$(SenaryValues(inttemp)) = "" _
                    Or (Trim$(QuaternaryValues(inttemp)) <> "" And Mid$(QuaternaryValues(inttemp), 5, 2) = "运(") And Len(Trim$(QuaternaryValues(inttemp))) < 20 And Trim$(QuinaryValues(inttemp)) = "" And Trim$(SenaryValues(inttemp)) = "" Then
                    ReportText = ReportText & SecondaryValues(inttemp) & PrimaryValues(inttemp) & QuaternaryValues(inttemp) & "　　此年平顺。" & vbCrLf
                Else
                    ReportText = ReportText & SecondaryValues(inttemp) & PrimaryValues(inttemp) & TertiaryValues(inttemp) & vbCrLf & QuaternaryValues(inttemp) & QuinaryValues(inttemp) & SenaryValues(inttemp)
                End If

                If BaziChart.ShowYearFortuneStars Then
                    ReportText = ReportText & StarRules.YearStarNotes(inttemp)
                End If
                If BaziChart.ShowMinorLuck Then
                    ReportText = ReportText & "　　" & (AlmanacNotes.BaseYear + inttemp) & "小运："
                    ReportText = ReportText & BaziChart.LongTextA(inttemp + 1) & BaziChart.LongTextB(inttemp + 1) & vbCrLf & vbCrLf
                Else
                    ReportText = ReportText & vbCrLf
                End If
            Next inttemp
        End If

        ' Offsets 60 to 69. When star notes are on, StarRules.YearStarNotes must hold entries up
        ' to index 69 by this point.
        If BaziChart.ShowYearFortuneAges61To70 = True Then
            For inttemp = 60 To 69
                If Trim$(TertiaryValues(inttemp)) = "" And Trim$(QuaternaryValues(inttemp)) = "" And Trim$(QuinaryValues(inttemp)) = "" And Trim$(SenaryValues(inttemp)) = "" _
                    Or (Trim$(QuaternaryValues(inttemp)) <> "" And Mid$(QuaternaryValues(inttemp), 5, 2) = "运(") And Len(Trim$(QuaternaryValues(inttemp))) < 20 And Trim$(QuinaryValues(inttemp)) = "" And Trim$(SenaryValues(inttemp)) = "" Then
                    ReportText = ReportText & SecondaryValues(inttemp) & PrimaryValues(inttemp) & QuaternaryValues(inttemp) & "　　此年平顺。" & vbCrLf
                Else
                    ReportText = ReportText & SecondaryValues(inttemp) & PrimaryValues(inttemp) & TertiaryValues(inttemp) & vbCrLf & QuaternaryValues(inttemp) & QuinaryValues(inttemp) & SenaryValues(inttemp)
                End If

                If BaziChart.ShowYearFortuneStars Then
                    ReportText = ReportText & StarRules.YearStarNotes(inttemp)
                End If
                If BaziChart.ShowMinorLuck Then
                    ReportText = ReportText & "　　" & (AlmanacNotes.BaseYear + inttemp) & "小运："
                    ReportText = ReportText & BaziChart.LongTextA(inttemp + 1) & BaziChart.LongTextB(inttemp + 1) & vbCrLf & vbCrLf
                Else
                    ReportText = ReportText & vbCrLf
                End If
            Next inttemp
        End If

        ' Offsets 70 to 79 form the last block printed. Slot indices 80 to 99 are cleared above
        ' but never printed by this method.
        If BaziChart.ShowYearFortuneAges71To80 = True Then
            For inttemp = 70 To 79
                If Trim$(TertiaryValues(inttemp)) = "" And Trim$(QuaternaryValues(inttemp)) = "" And Trim$(QuinaryValues(inttemp)) = "" And Trim$(SenaryValues(inttemp)) = "" _
                    Or (Trim$(QuaternaryValues(inttemp)) <> "" And Mid$(QuaternaryValues(inttemp), 5, 2) = "运(") And Len(Trim$(QuaternaryValues(inttemp))) < 20 And Trim$(QuinaryValues(inttemp)) = "" And Trim$(SenaryValues(inttemp)) = "" Then
                    ReportText = ReportText & SecondaryValues(inttemp) & PrimaryValues(inttemp) & QuaternaryValues(inttemp) & "　　此年平顺。" & vbCrLf
                Else
                    ReportText = ReportText & SecondaryValues(inttemp) & PrimaryValues(inttemp) & TertiaryValues(inttemp) & vbCrLf & QuaternaryValues(inttemp) & QuinaryValues(inttemp) & SenaryValues(inttemp)
                End If

                If BaziChart.ShowYearFortuneStars Then
                    ReportText = ReportText & StarRules.YearStarNotes(inttemp)
                End If
                If BaziChart.ShowMinorLuck Then
                    ReportText = ReportText & "　　" & (AlmanacNotes.BaseYear + inttemp) & "小运："
                    ' At offset 79 this reads index 80, so LongTextA and LongTextB need at least
                    ' 81 slots when this block and minor luck are both shown.
                    ReportText = ReportText & BaziChart.LongTextA(inttemp + 1) & BaziChart.LongTextB(inttemp + 1) & vbCrLf & vbCrLf
                Else
                    ReportText = ReportText & vbCrLf
                End If
            Next inttemp
        End If
    End Sub
End Module
