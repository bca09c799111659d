' Renders the luck-cycle table as plain text into TextH, replacing whatever it held before. Every
' column is driven by a year offset from TrueSolarYear: the absolute year goes to
' LifeStageCalculator.GetGanzhiName for the name cell, while the offset plus one indexes LongTextA
' and LongTextB and becomes the age label. The two If conditions are exact complements, so each
' call runs one layout. The zero-start layout runs when FirstLuckAge and the LuckStartYear offset
' are both 0, and a layout anchored on that offset runs otherwise. Each layout emits a lead-in row
' and then eight eleven-column cycle rows, reading LuckPillars, LuckChangeMonth and the code
' arrays without changing them, so those must be set before the call.
Partial Module BaziChart

    ''' <summary>
    ''' Builds the luck-cycle section into TextH as eight ten-year cycles (LuckPillars(0) to
    ''' LuckPillars(7)), each shown as four aligned lines: years, stem-branch names,
    ''' LongTextA/LongTextB codes and ages. Throughout, the column for year TrueSolarYear + n shows
    ''' LongTextA(n + 1), LongTextB(n + 1) and age label n + 1, so the code and age cells sit one
    ''' index above the year offset.
    ''' </summary>
    Public Sub BuildLuckCycleText()
        ' A Short starts at 0, and this one variable is shared by every loop below. The value a
        ' finished loop leaves behind feeds the age labels written after it and at the start of
        ' the following cycle row, so moving a loop, or adding another use of age between loops,
        ' shifts those labels.
        Dim age As Short
        ' Offset of the first cycle from TrueSolarYear, e.g. LuckStartYear 1997 and TrueSolarYear 1990 give 7,
        ' so the first cycle runs 1997 to 2007.
        Dim startAge As Short = LuckStartYear - TrueSolarYear
        ' The four buffers are built in step and stacked as four lines, so each must get exactly
        ' one cell per column; a missing or extra cell in one of them pushes every later cell in
        ' that line under the wrong year.
        Dim yearLine As String = ""
        Dim ganzhiLine As String = ""
        Dim tenGodLine As String = ""
        Dim ageLine As String = ""
        ' Assignment rather than append, so any earlier content of TextH is dropped; every later
        ' write in both layouts appends to it.
        TextH = "大运流年小运：" & vbCrLf & vbCrLf

        ' FirstLuckAge is 0 inside this branch, so every "FirstLuckAge + k" here equals k and the cycle ranges
        ' read 0-10, 10-20 and so on up to 70-80.
        If FirstLuckAge = 0 And startAge = 0 Then
            ' age has not been assigned yet, so this single-column row is year TrueSolarYear with age
            ' label 01.
            yearLine = yearLine & (TrueSolarYear + age) & "/" & LuckChangeMonth & " "
            ' Pads by the width of the "/month " suffix on the year cell, e.g. LuckChangeMonth 11
            ' adds "/11 " (4 characters), so Space(4) keeps the name columns aligned.
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + age) & Space(2 + Len(CStr(LuckChangeMonth)))
            ' The lead-in's code cell is index 1, the same pair that opens the first cycle row, so
            ' that pair is shown twice.
            tenGodLine = tenGodLine & LongTextA(1) & LongTextB(1)
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            ' Each flush writes the four buffers as four lines plus a blank line. The buffers are
            ' only ever appended to, so the resets that follow are what keep this row's cells from
            ' prefixing the next row.
            TextH = TextH & yearLine & vbCrLf & ganzhiLine & vbCrLf & tenGodLine & vbCrLf & ageLine & vbCrLf & vbCrLf
            yearLine = ""
            ganzhiLine = ""
            tenGodLine = ""
            ageLine = ""

            ' The header joins the pillar name, 运 and the age range; with FirstLuckAge 0 this
            ' reads 0-10, and each later header moves both ends up by 10.
            TextH = TextH & LuckPillars(0) & "运(" & FirstLuckAge & "-" & (FirstLuckAge + 10) & ")：" & vbCrLf
            ' Offset 0 opens the row with the /month tag and a trailing space. tenGodLine and
            ' ageLine get nothing for this column here, so their first cells come from the loop
            ' below.
            yearLine = yearLine & (TrueSolarYear + FirstLuckAge) & "/" & LuckChangeMonth & " "
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + FirstLuckAge) & Space(2 + Len(CStr(LuckChangeMonth)))
            ' yearLine already holds one cell while tenGodLine and ageLine are empty, so the code
            ' and label appended with age k fall one column left, under year offset k - 1. That is
            ' how this loop reaches the one-above pattern while indexing with age itself: for age
            ' 1, the cell under year TrueSolarYear shows LongTextA(1) and label 01.
            For age = FirstLuckAge + 1 To FirstLuckAge + 9
                ' Middle year cells carry no month tag and end in three spaces; only the opening
                ' and closing columns of a row name LuckChangeMonth.
                yearLine = yearLine & (TrueSolarYear + age) & "   "
                ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + age) & "   "
                tenGodLine = tenGodLine & LongTextA(age) & LongTextB(age) & "   "
                ageLine = ageLine & Format(age, "0#") & "岁   "
            Next
            ' The closing column repeats the /month tag without a trailing separator, and the next
            ' cycle row opens on the same year, so every boundary year appears at the end of one
            ' row and the start of the next.
            yearLine = yearLine & (TrueSolarYear + FirstLuckAge + 10) & "/" & LuckChangeMonth
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + FirstLuckAge + 10)
            ' These two cells fill columns 10 and 11 (indices FirstLuckAge + 10 and FirstLuckAge + 11),
            ' matching the 11 year columns.
            tenGodLine = tenGodLine & LongTextA(FirstLuckAge + 10) & LongTextB(FirstLuckAge + 10) & "   "
            tenGodLine = tenGodLine & LongTextA(FirstLuckAge + 10 + 1) & LongTextB(FirstLuckAge + 10 + 1) & "   "
            ' A finished For loop leaves age one past its upper bound, so this prints FirstLuckAge + 10
            ' and the next line prints FirstLuckAge + 11.
            ageLine = ageLine & Format(age, "0#") & "岁   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            TextH = TextH & yearLine & vbCrLf & ganzhiLine & vbCrLf & tenGodLine & vbCrLf & ageLine & vbCrLf & vbCrLf
            yearLine = ""
            ganzhiLine = ""
            tenGodLine = ""
            ageLine = ""

            ' Header for the second cycle, 10-20 when FirstLuckAge is 0; the following cycles add
            ' 10 to both ends each time.
            TextH = TextH & LuckPillars(1) & "运(" & (FirstLuckAge + 10) & "-" & (FirstLuckAge + 20) & ")：" & vbCrLf
            yearLine = yearLine & (TrueSolarYear + FirstLuckAge + 10) & "/" & LuckChangeMonth & " "
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + FirstLuckAge + 10) & Space(2 + Len(CStr(LuckChangeMonth)))
            ' From this cycle on, the code and label lines get a cell for the opening column
            ' itself, index FirstLuckAge + 11 under year offset 10, so the column shift used in
            ' the first cycle no longer applies.
            tenGodLine = tenGodLine & LongTextA(FirstLuckAge + 10 + 1) & LongTextB(FirstLuckAge + 10 + 1) & "   "
            ' age is still FirstLuckAge + 10 from the previous loop, so this label is 11 for the column
            ' of year TrueSolarYear + 10.
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            ' After this loop age is FirstLuckAge + 20. The labels after it and at the start of the next
            ' cycle both print age + 1 = 21.
            For age = FirstLuckAge + 10 + 1 To FirstLuckAge + 10 + 9
                yearLine = yearLine & (TrueSolarYear + age) & "   "
                ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + age) & "   "
                ' With no shift left, the loop writes the +1 itself: for age 11 the year is
                ' TrueSolarYear + 11 and the cell below it is LongTextA(12) with label 12.
                tenGodLine = tenGodLine & LongTextA(age + 1) & LongTextB(age + 1) & "   "
                ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            Next
            ' Closing column at offset 20; the same year and month tag open the third cycle row.
            yearLine = yearLine & (TrueSolarYear + FirstLuckAge + 20) & "/" & LuckChangeMonth
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + FirstLuckAge + 20)
            tenGodLine = tenGodLine & LongTextA(FirstLuckAge + 20 + 1) & LongTextB(FirstLuckAge + 20 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            TextH = TextH & yearLine & vbCrLf & ganzhiLine & vbCrLf & tenGodLine & vbCrLf & ageLine & vbCrLf & vbCrLf
            yearLine = ""
            ganzhiLine = ""
            tenGodLine = ""
            ageLine = ""

            ' Cycles three to eight repeat the second cycle's statements with the base raised by
            ' 10 each time. A change to spacing or indexing has to be copied into each of them,
            ' and into the matching cycles of the second layout, or the rows stop lining up.
            TextH = TextH & LuckPillars(2) & "运(" & (FirstLuckAge + 20) & "-" & (FirstLuckAge + 30) & ")：" & vbCrLf
            yearLine = yearLine & (TrueSolarYear + FirstLuckAge + 20) & "/" & LuckChangeMonth & " "
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + FirstLuckAge + 20) & Space(2 + Len(CStr(LuckChangeMonth)))
            tenGodLine = tenGodLine & LongTextA(FirstLuckAge + 20 + 1) & LongTextB(FirstLuckAge + 20 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            ' With TrueSolarYear 1990 and FirstLuckAge 0, this row shows years 2010 to 2020 with
            ' codes and labels 21 to 31.
            For age = FirstLuckAge + 20 + 1 To FirstLuckAge + 20 + 9
                yearLine = yearLine & (TrueSolarYear + age) & "   "
                ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + age) & "   "
                tenGodLine = tenGodLine & LongTextA(age + 1) & LongTextB(age + 1) & "   "
                ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            Next
            yearLine = yearLine & (TrueSolarYear + FirstLuckAge + 30) & "/" & LuckChangeMonth
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + FirstLuckAge + 30)
            tenGodLine = tenGodLine & LongTextA(FirstLuckAge + 30 + 1) & LongTextB(FirstLuckAge + 30 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            TextH = TextH & yearLine & vbCrLf & ganzhiLine & vbCrLf & tenGodLine & vbCrLf & ageLine & vbCrLf & vbCrLf
            yearLine = ""
            ganzhiLine = ""
            tenGodLine = ""
            ageLine = ""

            TextH = TextH & LuckPillars(3) & "运(" & (FirstLuckAge + 30) & "-" & (FirstLuckAge + 40) & ")：" & vbCrLf
            yearLine = yearLine & (TrueSolarYear + FirstLuckAge + 30) & "/" & LuckChangeMonth & " "
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + FirstLuckAge + 30) & Space(2 + Len(CStr(LuckChangeMonth)))
            tenGodLine = tenGodLine & LongTextA(FirstLuckAge + 30 + 1) & LongTextB(FirstLuckAge + 30 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            ' Same pattern with base 30: in the 1990 example the row covers 2020 to 2030, with
            ' codes and labels 31 to 41.
            For age = FirstLuckAge + 30 + 1 To FirstLuckAge + 30 + 9
                yearLine = yearLine & (TrueSolarYear + age) & "   "
                ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + age) & "   "
                tenGodLine = tenGodLine & LongTextA(age + 1) & LongTextB(age + 1) & "   "
                ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            Next
            yearLine = yearLine & (TrueSolarYear + FirstLuckAge + 40) & "/" & LuckChangeMonth
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + FirstLuckAge + 40)
            tenGodLine = tenGodLine & LongTextA(FirstLuckAge + 40 + 1) & LongTextB(FirstLuckAge + 40 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            TextH = TextH & yearLine & vbCrLf & ganzhiLine & vbCrLf & tenGodLine & vbCrLf & ageLine & vbCrLf & vbCrLf
            yearLine = ""
            ganzhiLine = ""
            tenGodLine = ""
            ageLine = ""

            TextH = TextH & LuckPillars(4) & "运(" & (FirstLuckAge + 40) & "-" & (FirstLuckAge + 50) & ")：" & vbCrLf
            yearLine = yearLine & (TrueSolarYear + FirstLuckAge + 40) & "/" & LuckChangeMonth & " "
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + FirstLuckAge + 40) & Space(2 + Len(CStr(LuckChangeMonth)))
            tenGodLine = tenGodLine & LongTextA(FirstLuckAge + 40 + 1) & LongTextB(FirstLuckAge + 40 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            ' Base 40: years 2030 to 2040 in the example, with codes and labels 41 to 51.
            For age = FirstLuckAge + 40 + 1 To FirstLuckAge + 40 + 9
                yearLine = yearLine & (TrueSolarYear + age) & "   "
                ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + age) & "   "
                tenGodLine = tenGodLine & LongTextA(age + 1) & LongTextB(age + 1) & "   "
                ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            Next
            yearLine = yearLine & (TrueSolarYear + FirstLuckAge + 50) & "/" & LuckChangeMonth
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + FirstLuckAge + 50)
            tenGodLine = tenGodLine & LongTextA(FirstLuckAge + 50 + 1) & LongTextB(FirstLuckAge + 50 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            TextH = TextH & yearLine & vbCrLf & ganzhiLine & vbCrLf & tenGodLine & vbCrLf & ageLine & vbCrLf & vbCrLf
            yearLine = ""
            ganzhiLine = ""
            tenGodLine = ""
            ageLine = ""

            TextH = TextH & LuckPillars(5) & "运(" & (FirstLuckAge + 50) & "-" & (FirstLuckAge + 60) & ")：" & vbCrLf
            yearLine = yearLine & (TrueSolarYear + FirstLuckAge + 50) & "/" & LuckChangeMonth & " "
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + FirstLuckAge + 50) & Space(2 + Len(CStr(LuckChangeMonth)))
            tenGodLine = tenGodLine & LongTextA(FirstLuckAge + 50 + 1) & LongTextB(FirstLuckAge + 50 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            ' Base 50: years 2040 to 2050, with codes and labels 51 to 61.
            For age = FirstLuckAge + 50 + 1 To FirstLuckAge + 50 + 9
                yearLine = yearLine & (TrueSolarYear + age) & "   "
                ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + age) & "   "
                tenGodLine = tenGodLine & LongTextA(age + 1) & LongTextB(age + 1) & "   "
                ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            Next
            yearLine = yearLine & (TrueSolarYear + FirstLuckAge + 60) & "/" & LuckChangeMonth
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + FirstLuckAge + 60)
            tenGodLine = tenGodLine & LongTextA(FirstLuckAge + 60 + 1) & LongTextB(FirstLuckAge + 60 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            TextH = TextH & yearLine & vbCrLf & ganzhiLine & vbCrLf & tenGodLine & vbCrLf & ageLine & vbCrLf & vbCrLf
            yearLine = ""
            ganzhiLine = ""
            tenGodLine = ""
            ageLine = ""

            TextH = TextH & LuckPillars(6) & "运(" & (FirstLuckAge + 60) & "-" & (FirstLuckAge + 70) & ")：" & vbCrLf
            yearLine = yearLine & (TrueSolarYear + FirstLuckAge + 60) & "/" & LuckChangeMonth & " "
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + FirstLuckAge + 60) & Space(2 + Len(CStr(LuckChangeMonth)))
            tenGodLine = tenGodLine & LongTextA(FirstLuckAge + 60 + 1) & LongTextB(FirstLuckAge + 60 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            ' Base 60: years 2050 to 2060, with codes and labels 61 to 71.
            For age = FirstLuckAge + 60 + 1 To FirstLuckAge + 60 + 9
                yearLine = yearLine & (TrueSolarYear + age) & "   "
                ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + age) & "   "
                tenGodLine = tenGodLine & LongTextA(age + 1) & LongTextB(age + 1) & "   "
                ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            Next
            yearLine = yearLine & (TrueSolarYear + FirstLuckAge + 70) & "/" & LuckChangeMonth
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + FirstLuckAge + 70)
            tenGodLine = tenGodLine & LongTextA(FirstLuckAge + 70 + 1) & LongTextB(FirstLuckAge + 70 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            TextH = TextH & yearLine & vbCrLf & ganzhiLine & vbCrLf & tenGodLine & vbCrLf & ageLine & vbCrLf & vbCrLf
            yearLine = ""
            ganzhiLine = ""
            tenGodLine = ""
            ageLine = ""

            TextH = TextH & LuckPillars(7) & "运(" & (FirstLuckAge + 70) & "-" & (FirstLuckAge + 80) & ")：" & vbCrLf
            yearLine = yearLine & (TrueSolarYear + FirstLuckAge + 70) & "/" & LuckChangeMonth & " "
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + FirstLuckAge + 70) & Space(2 + Len(CStr(LuckChangeMonth)))
            tenGodLine = tenGodLine & LongTextA(FirstLuckAge + 70 + 1) & LongTextB(FirstLuckAge + 70 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            ' Last cycle, base 70: years 2060 to 2070, with codes and labels 71 to 81.
            For age = FirstLuckAge + 70 + 1 To FirstLuckAge + 70 + 9
                yearLine = yearLine & (TrueSolarYear + age) & "   "
                ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + age) & "   "
                tenGodLine = tenGodLine & LongTextA(age + 1) & LongTextB(age + 1) & "   "
                ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            Next
            ' The final column is offset 80, so in this layout GetGanzhiName is asked for years up
            ' to TrueSolarYear + 80.
            yearLine = yearLine & (TrueSolarYear + FirstLuckAge + 80) & "/" & LuckChangeMonth
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + FirstLuckAge + 80)
            ' The highest code index read in this layout is FirstLuckAge + 81. LongTextA and LongTextB
            ' must reach that index.
            tenGodLine = tenGodLine & LongTextA(FirstLuckAge + 80 + 1) & LongTextB(FirstLuckAge + 80 + 1) & "   "
            ' The last loop left age at FirstLuckAge + 80, so the final label is 81. The second
            ' layout cannot run after this branch, so this value of age is not read again.
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            TextH = TextH & yearLine & vbCrLf & ganzhiLine & vbCrLf & tenGodLine & vbCrLf & ageLine & vbCrLf & vbCrLf
            yearLine = ""
            ganzhiLine = ""
            tenGodLine = ""
            ageLine = ""
        End If

        ' And binds tighter than Or, so this runs when startAge is nonzero, or when startAge is 0
        ' and FirstLuckAge is nonzero. When FirstLuckAge is 0 and startAge is nonzero, only this layout is
        ' appended to TextH.
        If startAge <> 0 Or startAge = 0 And FirstLuckAge <> 0 Then
            ' The lead-in row covers the years before the first cycle, offsets 0 to startAge - 1,
            ' with codes and labels age + 1; startAge 7 gives years 1990 to 1996 and labels 01 to
            ' 07. When startAge is 0 or less, the body is skipped and age keeps its starting value
            ' 0.
            For age = 0 To startAge - 1
                yearLine = yearLine & (TrueSolarYear + age) & "   "
                ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + age) & "   "
                tenGodLine = tenGodLine & LongTextA(age + 1) & LongTextB(age + 1) & "   "
                ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            Next
            ' The lead-in ends on the start year with the /month tag, for example 1997 for
            ' startAge 7, and that year opens the first cycle row too.
            yearLine = yearLine & (TrueSolarYear + startAge) & "/" & LuckChangeMonth
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + startAge)
            tenGodLine = tenGodLine & LongTextA(startAge + 1) & LongTextB(startAge + 1) & "   "
            ' A completed lead-in loop leaves age at startAge, so this label is startAge + 1, for
            ' example 08, matching the code index above. A skipped loop with startAge 0 leaves age
            ' 0 and gives 01.
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            ' The lead-in row has startAge + 1 columns, so its width follows the start offset,
            ' while each cycle row below has a fixed eleven columns.
            TextH = TextH & yearLine & vbCrLf & ganzhiLine & vbCrLf & tenGodLine & vbCrLf & ageLine & vbCrLf & vbCrLf
            yearLine = ""
            ganzhiLine = ""
            tenGodLine = ""
            ageLine = ""

            ' The range runs startAge to startAge + 10, for example 7-17; unlike the zero-start
            ' layout, this header puts no 运 after the pillar name.
            TextH = TextH & LuckPillars(0) & "(" & startAge & "-" & (startAge + 10) & ")：" & vbCrLf
            yearLine = yearLine & (TrueSolarYear + startAge) & "/" & LuckChangeMonth & " "
            ' Same padding rule as the zero-start layout: the "/month " suffix width is two plus
            ' the digit count of LuckChangeMonth.
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + startAge) & Space(2 + Len(CStr(LuckChangeMonth)))
            tenGodLine = tenGodLine & LongTextA(startAge + 1) & LongTextB(startAge + 1) & "   "
            ' age still equals startAge here, so the opening column of the cycle row repeats label
            ' startAge + 1 from the end of the lead-in, just as its code repeats index startAge +
            ' 1.
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            ' Both code and label lines already hold the opening cell, so the +1 is written
            ' explicitly: with startAge 7 and TrueSolarYear 1990, age 8 puts year 1998 over
            ' LongTextA(9) and label 09.
            For age = startAge + 1 To startAge + 9
                yearLine = yearLine & (TrueSolarYear + age) & "   "
                ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + age) & "   "
                tenGodLine = tenGodLine & LongTextA(age + 1) & LongTextB(age + 1) & "   "
                ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            Next
            ' Closing column at offset startAge + 10, 2007 in the example; that year, with its
            ' month tag, reopens the second cycle row.
            yearLine = yearLine & (TrueSolarYear + startAge + 10) & "/" & LuckChangeMonth
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + startAge + 10)
            tenGodLine = tenGodLine & LongTextA(startAge + 10 + 1) & LongTextB(startAge + 10 + 1) & "   "
            ' The loop left age at startAge + 10, so the closing label is startAge + 11, for
            ' example 18, in step with the code index above it.
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            TextH = TextH & yearLine & vbCrLf & ganzhiLine & vbCrLf & tenGodLine & vbCrLf & ageLine & vbCrLf & vbCrLf
            yearLine = ""
            ganzhiLine = ""
            tenGodLine = ""
            ageLine = ""

            ' Second cycle, startAge + 10 to startAge + 20, for example 17-27; later headers raise
            ' both ends by 10 each.
            TextH = TextH & LuckPillars(1) & "(" & (startAge + 10) & "-" & (startAge + 20) & ")：" & vbCrLf
            yearLine = yearLine & (TrueSolarYear + startAge + 10) & "/" & LuckChangeMonth & " "
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + startAge + 10) & Space(2 + Len(CStr(LuckChangeMonth)))
            tenGodLine = tenGodLine & LongTextA(startAge + 10 + 1) & LongTextB(startAge + 10 + 1) & "   "
            ' age is still startAge + 10, so the opening label repeats startAge + 11 from the
            ' previous row's closing cell.
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            For age = startAge + 10 + 1 To startAge + 10 + 9
                yearLine = yearLine & (TrueSolarYear + age) & "   "
                ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + age) & "   "
                tenGodLine = tenGodLine & LongTextA(age + 1) & LongTextB(age + 1) & "   "
                ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            Next
            yearLine = yearLine & (TrueSolarYear + startAge + 20) & "/" & LuckChangeMonth
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + startAge + 20)
            tenGodLine = tenGodLine & LongTextA(startAge + 20 + 1) & LongTextB(startAge + 20 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            TextH = TextH & yearLine & vbCrLf & ganzhiLine & vbCrLf & tenGodLine & vbCrLf & ageLine & vbCrLf & vbCrLf
            yearLine = ""
            ganzhiLine = ""
            tenGodLine = ""
            ageLine = ""

            ' Third cycle; in the example (startAge 7, TrueSolarYear 1990) it spans years 2017 to
            ' 2027, with codes and labels 28 to 38.
            TextH = TextH & LuckPillars(2) & "(" & (startAge + 20) & "-" & (startAge + 30) & ")：" & vbCrLf
            yearLine = yearLine & (TrueSolarYear + startAge + 20) & "/" & LuckChangeMonth & " "
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + startAge + 20) & Space(2 + Len(CStr(LuckChangeMonth)))
            tenGodLine = tenGodLine & LongTextA(startAge + 20 + 1) & LongTextB(startAge + 20 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            For age = startAge + 20 + 1 To startAge + 20 + 9
                yearLine = yearLine & (TrueSolarYear + age) & "   "
                ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + age) & "   "
                tenGodLine = tenGodLine & LongTextA(age + 1) & LongTextB(age + 1) & "   "
                ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            Next
            yearLine = yearLine & (TrueSolarYear + startAge + 30) & "/" & LuckChangeMonth
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + startAge + 30)
            tenGodLine = tenGodLine & LongTextA(startAge + 30 + 1) & LongTextB(startAge + 30 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            TextH = TextH & yearLine & vbCrLf & ganzhiLine & vbCrLf & tenGodLine & vbCrLf & ageLine & vbCrLf & vbCrLf
            yearLine = ""
            ganzhiLine = ""
            tenGodLine = ""
            ageLine = ""

            ' Fourth cycle: years 2027 to 2037 in the example, with codes and labels 38 to 48.
            TextH = TextH & LuckPillars(3) & "(" & (startAge + 30) & "-" & (startAge + 40) & ")：" & vbCrLf
            yearLine = yearLine & (TrueSolarYear + startAge + 30) & "/" & LuckChangeMonth & " "
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + startAge + 30) & Space(2 + Len(CStr(LuckChangeMonth)))
            tenGodLine = tenGodLine & LongTextA(startAge + 30 + 1) & LongTextB(startAge + 30 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            For age = startAge + 30 + 1 To startAge + 30 + 9
                yearLine = yearLine & (TrueSolarYear + age) & "   "
                ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + age) & "   "
                tenGodLine = tenGodLine & LongTextA(age + 1) & LongTextB(age + 1) & "   "
                ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            Next
            yearLine = yearLine & (TrueSolarYear + startAge + 40) & "/" & LuckChangeMonth
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + startAge + 40)
            tenGodLine = tenGodLine & LongTextA(startAge + 40 + 1) & LongTextB(startAge + 40 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            TextH = TextH & yearLine & vbCrLf & ganzhiLine & vbCrLf & tenGodLine & vbCrLf & ageLine & vbCrLf & vbCrLf
            yearLine = ""
            ganzhiLine = ""
            tenGodLine = ""
            ageLine = ""

            ' Fifth cycle: years 2037 to 2047, with codes and labels 48 to 58.
            TextH = TextH & LuckPillars(4) & "(" & (startAge + 40) & "-" & (startAge + 50) & ")：" & vbCrLf
            yearLine = yearLine & (TrueSolarYear + startAge + 40) & "/" & LuckChangeMonth & " "
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + startAge + 40) & Space(2 + Len(CStr(LuckChangeMonth)))
            tenGodLine = tenGodLine & LongTextA(startAge + 40 + 1) & LongTextB(startAge + 40 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            For age = startAge + 40 + 1 To startAge + 40 + 9
                yearLine = yearLine & (TrueSolarYear + age) & "   "
                ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + age) & "   "
                tenGodLine = tenGodLine & LongTextA(age + 1) & LongTextB(age + 1) & "   "
                ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            Next
            yearLine = yearLine & (TrueSolarYear + startAge + 50) & "/" & LuckChangeMonth
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + startAge + 50)
            tenGodLine = tenGodLine & LongTextA(startAge + 50 + 1) & LongTextB(startAge + 50 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            TextH = TextH & yearLine & vbCrLf & ganzhiLine & vbCrLf & tenGodLine & vbCrLf & ageLine & vbCrLf & vbCrLf
            yearLine = ""
            ganzhiLine = ""
            tenGodLine = ""
            ageLine = ""

            ' Sixth cycle: years 2047 to 2057, with codes and labels 58 to 68.
            TextH = TextH & LuckPillars(5) & "(" & (startAge + 50) & "-" & (startAge + 60) & ")：" & vbCrLf
            yearLine = yearLine & (TrueSolarYear + startAge + 50) & "/" & LuckChangeMonth & " "
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + startAge + 50) & Space(2 + Len(CStr(LuckChangeMonth)))
            tenGodLine = tenGodLine & LongTextA(startAge + 50 + 1) & LongTextB(startAge + 50 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            For age = startAge + 50 + 1 To startAge + 50 + 9
                yearLine = yearLine & (TrueSolarYear + age) & "   "
                ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + age) & "   "
                tenGodLine = tenGodLine & LongTextA(age + 1) & LongTextB(age + 1) & "   "
                ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            Next
            yearLine = yearLine & (TrueSolarYear + startAge + 60) & "/" & LuckChangeMonth
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + startAge + 60)
            tenGodLine = tenGodLine & LongTextA(startAge + 60 + 1) & LongTextB(startAge + 60 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            TextH = TextH & yearLine & vbCrLf & ganzhiLine & vbCrLf & tenGodLine & vbCrLf & ageLine & vbCrLf & vbCrLf
            yearLine = ""
            ganzhiLine = ""
            tenGodLine = ""
            ageLine = ""

            ' Seventh cycle: years 2057 to 2067, with codes and labels 68 to 78.
            TextH = TextH & LuckPillars(6) & "(" & (startAge + 60) & "-" & (startAge + 70) & ")：" & vbCrLf
            yearLine = yearLine & (TrueSolarYear + startAge + 60) & "/" & LuckChangeMonth & " "
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + startAge + 60) & Space(2 + Len(CStr(LuckChangeMonth)))
            tenGodLine = tenGodLine & LongTextA(startAge + 60 + 1) & LongTextB(startAge + 60 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            For age = startAge + 60 + 1 To startAge + 60 + 9
                yearLine = yearLine & (TrueSolarYear + age) & "   "
                ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + age) & "   "
                tenGodLine = tenGodLine & LongTextA(age + 1) & LongTextB(age + 1) & "   "
                ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            Next
            yearLine = yearLine & (TrueSolarYear + startAge + 70) & "/" & LuckChangeMonth
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + startAge + 70)
            tenGodLine = tenGodLine & LongTextA(startAge + 70 + 1) & LongTextB(startAge + 70 + 1) & "　　"
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            TextH = TextH & yearLine & vbCrLf & ganzhiLine & vbCrLf & tenGodLine & vbCrLf & ageLine & vbCrLf & vbCrLf
            yearLine = ""
            ganzhiLine = ""
            tenGodLine = ""
            ageLine = ""

            ' Eighth and last cycle: years 2067 to 2077, with codes and labels 78 to 88.
            TextH = TextH & LuckPillars(7) & "(" & (startAge + 70) & "-" & (startAge + 80) & ")：" & vbCrLf
            yearLine = yearLine & (TrueSolarYear + startAge + 70) & "/" & LuckChangeMonth & " "
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + startAge + 70) & Space(2 + Len(CStr(LuckChangeMonth)))
            tenGodLine = tenGodLine & LongTextA(startAge + 70 + 1) & LongTextB(startAge + 70 + 1) & "   "
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            For age = startAge + 70 + 1 To startAge + 70 + 9
                yearLine = yearLine & (TrueSolarYear + age) & "   "
                ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + age) & "   "
                tenGodLine = tenGodLine & LongTextA(age + 1) & LongTextB(age + 1) & "   "
                ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            Next
            ' The last year shown is TrueSolarYear + startAge + 80, and GetGanzhiName is called with
            ' that value.
            yearLine = yearLine & (TrueSolarYear + startAge + 80) & "/" & LuckChangeMonth
            ganzhiLine = ganzhiLine & LifeStageCalculator.GetGanzhiName(TrueSolarYear + startAge + 80)
            ' The highest code index read in this layout is startAge + 81, 88 in the example, so
            ' LongTextA and LongTextB must reach it; a larger startAge raises that bound one for
            ' one.
            tenGodLine = tenGodLine & LongTextA(startAge + 80 + 1) & LongTextB(startAge + 80 + 1) & "   "
            ' age ends at startAge + 80, so the final label is startAge + 81. The 0# format pads
            ' only to two digits, so any label of 100 or more takes three characters and widens
            ' its cell by one.
            ageLine = ageLine & Format(age + 1, "0#") & "岁   "
            TextH = TextH & yearLine & vbCrLf & ganzhiLine & vbCrLf & tenGodLine & vbCrLf & ageLine & vbCrLf & vbCrLf
            yearLine = ""
            ganzhiLine = ""
            tenGodLine = ""
            ageLine = ""
        End If
    End Sub

End Module
