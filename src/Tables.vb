''' <summary>
''' Builds a year table for a chart from the values held in BaziChart and leaves it in three public
''' arrays for other code to read. InitializeTables first blanks every cell it uses. It then lays
''' out years from TrueSolarYear onward in rows of ten: row 1 holds the years before LuckStartYear
''' padded with blanks, and rows 2 to 9 hold eight consecutive ten-year spans. For each year, the
''' year as text goes into DisplayNames and the result of LifeStageCalculator.GetGanzhiName for that
''' year goes into the same cell of CodeValues. BaziChart must already hold its values before the
''' call, because nothing here checks them.
''' </summary>
Module Tables
    ''' <summary>
    ''' InitializeTables resets only indexes 1 to 3, and nothing here writes any other value into
    ''' this array, so indexes 0 and 4 keep whatever they held.
    ''' </summary>
    Public HeaderCells As String() = New String(4) {}
    ''' <summary>
    ''' Filled in step with DisplayNames, so cell (r, c) of both arrays describes the same year.
    ''' Rows 1 to 9 and columns 1 to 10 carry data, while column 11 is only ever cleared.
    ''' </summary>
    Public CodeValues As String(,) = New String(9, 11) {}
    ''' <summary>
    ''' Holds each year as text, such as "1990", or the two-character blank filler in the unused
    ''' part of row 1.
    ''' </summary>
    Public DisplayNames As String(,) = New String(9, 11) {}

    Public Sub InitializeTables()
        Dim luckChangeMonthText As String = CStr(BaziChart.LuckChangeMonth)
        Dim index As Integer
        Dim col As Integer
        ' Every cell that neither block below writes, such as column 11, ends up as an empty
        ' string rather than keeping text from an earlier call.
        For index = 1 To 9
            For col = 1 To 11
                DisplayNames(index, col) = ""
                CodeValues(index, col) = ""
            Next
        Next
        For index = 1 To 3
            HeaderCells(index) = ""
        Next
        ' offset is the number of years before the first period, listed at the start of row 1.
        ' Example: TrueSolarYear 1990 and LuckStartYear 1994 give offset 4. Row 1 then holds 1990–1993 and
        ' six blanks, row 2 holds 1994–2003, and row 9 holds 2064–2073. An offset below -1 or
        ' above 11 makes the row 1 loops index outside the array and throw.
        Dim offset As Integer = BaziChart.LuckStartYear - BaziChart.TrueSolarYear
        index = 0
        ' Taken alone, this branch with TrueSolarYear 1990 gives row 2 as 1990–1999, row 3 as
        ' 2000–2009 and row 9 as 2060–2069. Its output survives only when offset is also 0.
        If BaziChart.FirstLuckAge = 0 Then
            For index = 0 To 9
                ' Row 1 is all blank here because the first period starts at TrueSolarYear.
                DisplayNames(1, index + 1) = "　　"
                CodeValues(1, index + 1) = "　　"
            Next
            col = 1
            ' FirstLuckAge is 0 in this branch, so row 2 starts at TrueSolarYear and each later row starts
            ' ten years after the one before.
            For index = BaziChart.FirstLuckAge To BaziChart.FirstLuckAge + 9
                DisplayNames(2, col) = CStr(BaziChart.TrueSolarYear + index)
                ' CShort throws OverflowException once TrueSolarYear + index passes 32767.
                CodeValues(2, col) = LifeStageCalculator.GetGanzhiName(CShort(BaziChart.TrueSolarYear + index))
                col += 1
            Next
            col = 1
            For index = BaziChart.FirstLuckAge + 10 To BaziChart.FirstLuckAge + 10 + 9
                DisplayNames(3, col) = CStr(BaziChart.TrueSolarYear + index)
                CodeValues(3, col) = LifeStageCalculator.GetGanzhiName(CShort(BaziChart.TrueSolarYear + index))
                col += 1
            Next
            col = 1
            For index = BaziChart.FirstLuckAge + 20 To BaziChart.FirstLuckAge + 20 + 9
                DisplayNames(4, col) = CStr(BaziChart.TrueSolarYear + index)
                CodeValues(4, col) = LifeStageCalculator.GetGanzhiName(CShort(BaziChart.TrueSolarYear + index))
                col += 1
            Next
            col = 1
            For index = BaziChart.FirstLuckAge + 30 To BaziChart.FirstLuckAge + 30 + 9
                DisplayNames(5, col) = CStr(BaziChart.TrueSolarYear + index)
                CodeValues(5, col) = LifeStageCalculator.GetGanzhiName(CShort(BaziChart.TrueSolarYear + index))
                col += 1
            Next
            col = 1
            For index = BaziChart.FirstLuckAge + 40 To BaziChart.FirstLuckAge + 40 + 9
                DisplayNames(6, col) = CStr(BaziChart.TrueSolarYear + index)
                CodeValues(6, col) = LifeStageCalculator.GetGanzhiName(CShort(BaziChart.TrueSolarYear + index))
                col += 1
            Next
            col = 1
            For index = BaziChart.FirstLuckAge + 50 To BaziChart.FirstLuckAge + 50 + 9
                DisplayNames(7, col) = CStr(BaziChart.TrueSolarYear + index)
                CodeValues(7, col) = LifeStageCalculator.GetGanzhiName(CShort(BaziChart.TrueSolarYear + index))
                col += 1
            Next
            col = 1
            For index = BaziChart.FirstLuckAge + 60 To BaziChart.FirstLuckAge + 60 + 9
                DisplayNames(8, col) = CStr(BaziChart.TrueSolarYear + index)
                CodeValues(8, col) = LifeStageCalculator.GetGanzhiName(CShort(BaziChart.TrueSolarYear + index))
                col += 1
            Next
            col = 1
            For index = BaziChart.FirstLuckAge + 70 To BaziChart.FirstLuckAge + 70 + 9
                DisplayNames(9, col) = CStr(BaziChart.TrueSolarYear + index)
                CodeValues(9, col) = LifeStageCalculator.GetGanzhiName(CShort(BaziChart.TrueSolarYear + index))
                col += 1
            Next
        End If
        ' By operator precedence this reads (offset <> 0) Or (offset = 0 And FirstLuckAge <> 0), so it
        ' is skipped only when both are 0. When FirstLuckAge is 0 but offset is not, this block
        ' overwrites every row the block above filled.
        If Not offset = 0 Or offset = 0 And Not BaziChart.FirstLuckAge = 0 Then
            ' When offset is 0 this loop runs no times, so row 1 is all blank and the rows below
            ' match what the FirstLuckAge = 0 branch writes. The final layout therefore depends on
            ' offset alone, whichever block runs.
            For index = 0 To offset - 1
                DisplayNames(1, index + 1) = CStr(BaziChart.TrueSolarYear + index)
                CodeValues(1, index + 1) = LifeStageCalculator.GetGanzhiName(CShort(BaziChart.TrueSolarYear + index))
            Next
            For index = offset To 9
                DisplayNames(1, index + 1) = "　　"
                CodeValues(1, index + 1) = "　　"
            Next
            col = 1
            ' Row 2 begins at LuckStartYear, since TrueSolarYear + offset equals it. Each later
            ' loop adds ten to both ends, so row r covers LuckStartYear + 10 × (r − 2) through the
            ' nine years after it.
            For index = offset To offset + 9
                DisplayNames(2, col) = CStr(BaziChart.TrueSolarYear + index)
                CodeValues(2, col) = LifeStageCalculator.GetGanzhiName(CShort(BaziChart.TrueSolarYear + index))
                col += 1
            Next
            col = 1
            For index = offset + 10 To offset + 10 + 9
                DisplayNames(3, col) = CStr(BaziChart.TrueSolarYear + index)
                CodeValues(3, col) = LifeStageCalculator.GetGanzhiName(CShort(BaziChart.TrueSolarYear + index))
                col += 1
            Next
            col = 1
            For index = offset + 20 To offset + 20 + 9
                DisplayNames(4, col) = CStr(BaziChart.TrueSolarYear + index)
                CodeValues(4, col) = LifeStageCalculator.GetGanzhiName(CShort(BaziChart.TrueSolarYear + index))
                col += 1
            Next
            col = 1
            For index = offset + 30 To offset + 30 + 9
                DisplayNames(5, col) = CStr(BaziChart.TrueSolarYear + index)
                CodeValues(5, col) = LifeStageCalculator.GetGanzhiName(CShort(BaziChart.TrueSolarYear + index))
                col += 1
            Next
            col = 1
            For index = offset + 40 To offset + 40 + 9
                DisplayNames(6, col) = CStr(BaziChart.TrueSolarYear + index)
                CodeValues(6, col) = LifeStageCalculator.GetGanzhiName(CShort(BaziChart.TrueSolarYear + index))
                col += 1
            Next
            col = 1
            For index = offset + 50 To offset + 50 + 9
                DisplayNames(7, col) = CStr(BaziChart.TrueSolarYear + index)
                CodeValues(7, col) = LifeStageCalculator.GetGanzhiName(CShort(BaziChart.TrueSolarYear + index))
                col += 1
            Next
            col = 1
            For index = offset + 60 To offset + 60 + 9
                DisplayNames(8, col) = CStr(BaziChart.TrueSolarYear + index)
                CodeValues(8, col) = LifeStageCalculator.GetGanzhiName(CShort(BaziChart.TrueSolarYear + index))
                col += 1
            Next
            col = 1
            ' Row 9 ends at LuckStartYear + 79, so the table spans offset + 80 years in all;
            ' offset 4, for example, gives 84 years.
            For index = offset + 70 To offset + 70 + 9
                DisplayNames(9, col) = CStr(BaziChart.TrueSolarYear + index)
                CodeValues(9, col) = LifeStageCalculator.GetGanzhiName(CShort(BaziChart.TrueSolarYear + index))
                col += 1
            Next
        End If
    End Sub
End Module
