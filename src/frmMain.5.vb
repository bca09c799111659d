' Builds the full text chart for one birth entry, reading the entry and options from the form's
' controls and the shared BaziChart state. It converts the date, derives the pillars and luck
' cycles, runs the analysis modules in a fixed order and joins their results into long strings.
' Two reports grow side by side: WarningText, which ends up in the print control, and PengZuText,
' which stays in BaziChart and is not shown here. GodText, the eight pillar characters in two
' rows, goes to TextBox1. The modules pass results through shared fields rather than return
' values, so each builder must run before the field it fills is read. An abort flag on BaziChart
' ends the build early, and when CalendarOptions.IsRegistered is False only a fixed message is
' shown.
Partial Friend Class frmMain
    Inherits Form

    ''' <summary>
    ''' Runs the whole build in one pass and returns nothing. Every result lands in shared fields of
    ''' BaziChart and the other modules, and the visible output is the text of the print control and
    ''' TextBox1. A second call rebuilds the chart, because each text field it appends to is cleared
    ''' near the top or replaced before use.
    ''' </summary>
    Public Sub BuildChart()
        ' Stays empty unless LeapMonthText is exactly 是, which gives 闰, or 否, which gives one
        ' full-width space. With any other value the month name prints with no prefix and the rest
        ' of the row shifts left by one column.
        Dim leapMark As String = ""
        ' Filled from the PillarIndex bands after BaZiPatternDeterminer.InitializeAll. Its length
        ' also feeds _lineCount further down.
        Dim strengthText As String = ""
        ' The header is rebuilt on every call. It opens PengZuText and whichever layout text
        ' replaces WarningText, so leftover text from an earlier chart would otherwise be printed
        ' again.
        _headerText = ""
        ' IsBuildAborted is the abort signal for this method. It is cleared here and checked after
        ' the lunar conversion and after BuildSolarTermInfo; when True the print control is
        ' emptied and the build stops. It goes back to False at the very end of a successful run.
        BaziChart.IsBuildAborted = False
        ' The LifeStageText reset and ResetFlags run only for a registered copy. The same
        ' condition later decides whether any chart text is built.
        If CalendarOptions.IsRegistered Then
            BaziChart.LifeStageText = ""
            Call ResetFlags()
        End If

        ' Every exit path in this method, including the three early returns, sets Cursors.Default
        ' again before leaving.
        Cursor = Cursors.WaitCursor

        ' Settings are loaded before InitializeChart and before any Show* or layout option is read
        ' further down, so those option flags reflect what this call loaded.
        Call LoadSettingsFromRegistry()
        Call BaziChart.InitializeChart()
        ' Cleared because every later step appends to it, and the layout branches may leave it
        ' untouched.
        BaziChart.WarningText = ""
        ' Cleared here too, although the registered branch later assigns it afresh from the header
        ' before anything is appended.
        BaziChart.PengZuText = ""
        ' BlankText is set only for these two Gender2 values. Any other value keeps whatever
        ' BlankText held before, and that value is printed in the header.
        If BaziChart.Gender2 = "男" Then
            BaziChart.BlankText = "男命"
        End If
        If BaziChart.Gender2 = "女" Then
            BaziChart.BlankText = "女命"
        End If
        ' EnteredYear, EnteredMonth and EnteredDay are solar or lunar as entered. A solar
        ' entry is copied straight into BirthData, while a lunar entry goes through
        ' AdvanceLunarMonth first.
        If BaziChart.CalendarTypeText = "阳" Then
            BirthData.SolarYear = BaziChart.EnteredYear
            BirthData.SolarMonth = BaziChart.EnteredMonth
            BirthData.SolarDay = BaziChart.EnteredDay
        End If
        ' A lunar entry goes to AdvanceLunarMonth, which can raise IsBuildAborted. On this path
        ' BirthData is not assigned from the entered fields here.
        If BaziChart.CalendarTypeText = "阴" Then
            LunarCalendarCalculator.AdvanceLunarMonth(BaziChart.EnteredYear, BaziChart.EnteredMonth, BaziChart.EnteredDay)
            ' When BaziChart.IsPrinting is True the option check box is unticked before the abort
            ' test, so this also happens on a run that then aborts.
            If BaziChart.IsPrinting = True Then
                GetOptionCheckBox().Checked = False
            End If
            ' An abort here empties the print control, so a failed conversion shows an empty
            ' control rather than the previous chart.
            If BaziChart.IsBuildAborted = True Then
                GetPrintControl().Text = ""
                Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        ' The literal 未知地 in the first combo box is the only value that marks an unknown place.
        ' The flag must be set before LoadPlace runs, and it later selects the short header
        ' without coordinates.
        If GetComboBox1().Text = "未知地" Then
            BirthData.IsPlaceUnknown = True
        Else
            BirthData.IsPlaceUnknown = False
        End If
        BirthData.LoadPlace()

        ' CInt raises an exception for non-numeric text such as an empty box. The Catch marks the
        ' build aborted, shows the message and returns before the print control is touched, so the
        ' previous chart stays on screen.
        Try
            ' CInt rounds rather than truncates: 2024.6 becomes 2025, and 2024.5 becomes 2024
            ' because halves round to even.
            BaziChart.FlowingYear = CInt(GetTextBox0().Text)
        Catch
            ' The flag stays True after this return until the next build clears it at the top.
            BaziChart.IsBuildAborted = True
            MessageBox.Show("串宫压运里输入的流年不对，请改正。")
            Cursor = Cursors.Default
            Exit Sub
        End Try
        ' These two checks apply only when _isActive is False and pull the flowing year into a
        ' window tied to TrueSolarYear. A value below TrueSolarYear becomes TrueSolarYear + 10, and a value
        ' above TrueSolarYear + 90 becomes TrueSolarYear + 60. The corrected value is written back to the
        ' text box. With TrueSolarYear 1990: an entry of 1980 becomes 2000, and an entry of 2090
        ' becomes 2050.
        If BaziChart.FlowingYear < BaziChart.TrueSolarYear And _isActive = False Then
            BaziChart.FlowingYear = BaziChart.TrueSolarYear + 10
            GetTextBox0().Text = CStr(BaziChart.FlowingYear)
        End If
        If BaziChart.FlowingYear > BaziChart.TrueSolarYear + 90 And _isActive = False Then
            BaziChart.FlowingYear = BaziChart.TrueSolarYear + 60
            GetTextBox0().Text = CStr(BaziChart.FlowingYear)
        End If

        ' The first character is selected and given black, regular text, so the next Text
        ' assignment starts with that colour and style. The later font assignment replaces the
        ' regular copy of the old font with 宋体 at DefaultScale.
        GetPrintControl().Select(0, 1)
        Dim f1 = GetPrintControl().SelectionFont
        Dim f2 = New Font(f1, FontStyle.Regular)
        GetPrintControl().SelectionColor = Color.Black
        GetPrintControl().SelectionFont = f2
        GetPrintControl().SelectionFont = New System.Drawing.Font("宋体", BaziChart.DefaultScale, FontStyle.Regular)
        ' This placeholder stays visible while the analysis runs. The Refresh after the relation
        ' scoring repaints it, and the final assignment near the end of the method replaces it.
        GetPrintControl().Text = "请等待......"
        ' TrueSolarYear, TrueSolarMonth, TrueSolarDay, TrueSolarHour and TrueSolarMinute are the
        ' birth moment that the header prints as true solar time. The same five values
        ' feed the solar-term and stem-branch steps. BuildSolarTermInfo can raise the abort flag,
        ' so the check after it must stay before ComputeGanzhi.
        LunarCalendarCalculator.BuildSolarTermInfo(BaziChart.TrueSolarYear, BaziChart.TrueSolarMonth, BaziChart.TrueSolarDay, BaziChart.TrueSolarHour, BaziChart.TrueSolarMinute)
        If BaziChart.IsBuildAborted = True Then
            ' At this point the control holds the waiting text, so clearing it leaves the control
            ' empty instead of showing the placeholder.
            GetPrintControl().Text = ""
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' Only the hour is passed here. TrueSolarMinute reaches BuildSolarTermInfo and
        ' ComputeBirthDateTime but not this step.
        BaziChart.ComputeGanzhi(BaziChart.TrueSolarYear, BaziChart.TrueSolarMonth, BaziChart.TrueSolarDay, BaziChart.TrueSolarHour)
        BaziChart.ComputeMonthStem(BaziChart.TrueSolarHour)
        If BaziChart.LeapMonthText = "是" Then leapMark = "闰"
        If BaziChart.LeapMonthText = "否" Then leapMark = "　"
        ' IsCalendarLoaded is lowered before the chart steps, and nothing in this method sets it
        ' back to True.
        BaziChart.IsCalendarLoaded = False
        ' Everything before this point, including the date conversion and pillar computation, also
        ' runs for an unregistered copy. Only the analysis and report text depend on this test,
        ' and the Else branch shows _unregisteredMessage instead.
        If CalendarOptions.IsRegistered Then
            ' PillarNames is read at indices 1 to 8. Odd indices are the stems printed on the top
            ' row and even indices the branches below them. The pairs are 1-2 for the year column,
            ' 3-4 for the month, 5-6 for the day and 7-8 for the hour, matching the order of the
            ' printed chart.
            BaziChart.SetYearPillar(BaziChart.PillarNames(3), BaziChart.PillarNames(4))
            BaziChart.SetMonthBranch(BaziChart.PillarNames(4), BaziChart.PillarNames(8))
            ' With UseZhongqiLifePalace set, SetMonthBranch runs a second time after the first
            ' call, taking YearBranchText in place of PillarNames(4).
            If BaziChart.UseZhongqiLifePalace Then
                BaziChart.SetMonthBranch(BaziChart.YearBranchText, BaziChart.PillarNames(8))
            End If
            ' Takes the year stem and LifePalacePillars(1), the second character of the pair
            ' printed later as 命宫.
            BaziChart.SetMonthStem(BaziChart.PillarNames(1), BaziChart.LifePalacePillars(1))
            ' FillPillarCycle takes the month stem, the month branch, the year branch and the
            ' numeric gender code from GetGenderCode.
            BaziChart.FillPillarCycle(BaziChart.PillarNames(3), BaziChart.PillarNames(4), BaziChart.PillarNames(2), BaziChart.GetGenderCode(BaziChart.Gender2))
            ' Besides the five true solar time values, ComputeBirthDateTime also takes the label
            ' and icon sizes held on BaziChart.
            BaziChart.ComputeBirthDateTime(BaziChart.TrueSolarYear, BaziChart.TrueSolarMonth, BaziChart.TrueSolarDay, BaziChart.TrueSolarHour, BaziChart.TrueSolarMinute, BaziChart.LabelWidth, BaziChart.LabelHeight, BaziChart.IconSize, BaziChart.IconPadding)

            ' Both values are zeroed before the derivation below, so nothing from an earlier chart
            ' reaches the carry test.
            BaziChart.LuckChangeDay = 0
            BaziChart.LuckChangeMonth = 0
            ' This works out the date in each change year when the luck cycle changes. It adds the
            ' day offset to LunarBirthDay, treating every month as 30 days. Day 30 Mod 30 gives 0, so
            ' that case maps back to 30 to keep the day in 1..30 for ChineseDayNames. Example:
            ' DaysToLuckStart 15 and LunarBirthDay 20 give 35, so the day is 5 and one month carries. DaysToLuckStart
            ' 10 and LunarBirthDay 20 give exactly 30, so the day is 30 with no carry.
            BaziChart.LuckChangeDay = CShort((BaziChart.DaysToLuckStart + BaziChart.LunarBirthDay) Mod 30)
            If BaziChart.LuckChangeDay = 0 Then BaziChart.LuckChangeDay = 30
            If BaziChart.DaysToLuckStart + BaziChart.LunarBirthDay > 30 Then BaziChart.LuckChangeMonth = 1
            ' The month is the carry plus MonthsToLuckStart plus LunarBirthMonth, wrapped into 1..12 so it can
            ' index ChineseMonthNames. Example: carry 1, MonthsToLuckStart 8 and LunarBirthMonth 6 give 15 Mod
            ' 12 = 3.
            BaziChart.LuckChangeMonth = CShort((BaziChart.LuckChangeMonth + BaziChart.MonthsToLuckStart + BaziChart.LunarBirthMonth) Mod 12)
            If BaziChart.LuckChangeMonth = 0 Then BaziChart.LuckChangeMonth = 12
            ' FirstLuckAge is the first luck age printed under the luck pillars. It is YearsToLuckStart,
            ' plus one when MonthsToLuckStart + LunarBirthMonth passes 12. Example: YearsToLuckStart 3, MonthsToLuckStart 8
            ' and LunarBirthMonth 6 give 14 > 12, so FirstLuckAge is 4 and the ages shown are 4, 14, 24 and so
            ' on. This test uses MonthsToLuckStart + LunarBirthMonth only, without the day carry.
            If BaziChart.MonthsToLuckStart + BaziChart.LunarBirthMonth > 12 Then BaziChart.FirstLuckAge = CShort(BaziChart.YearsToLuckStart + 1) Else BaziChart.FirstLuckAge = BaziChart.YearsToLuckStart
            ' The star steps run in this order: PrepareStars first, then the year, month and day
            ' passes, before BuildYearlyNotes.
            AlmanacNotes.UpdateChosenDay()
            StarRules.PrepareStars()
            StarRules.ApplyYearStars()
            StarRules.ApplyMonthStars()
            StarRules.ApplyDayStars()
            BaziChart.BuildYearlyNotes()
            ' Fills LuckPillars, which every layout below reads as entries 0 to 7. Each entry is a
            ' two-character stem and branch pair.
            BaziChart.FillLuckPillars(BaziChart.GetGenderCode(BaziChart.Gender2), BaziChart.LunarBirthYear, BaziChart.PillarNames(7), BaziChart.PillarNames(8))

            ' ResetState clears the relation module before the detection and scoring passes, so
            ' scores from an earlier chart do not add up. LifeStageCalculator.InitializeTables
            ' runs between the reset and the first evaluation.
            PillarRelations.ResetState()
            LifeStageCalculator.InitializeTables()
            PillarRelations.EvaluateBranchPairs()
            PillarRelations.DetectStemCombinations()
            PillarRelations.DetectSecondElements()
            PillarRelations.DetectFirstElements()
            PillarRelations.DetectThirdElements()
            PillarRelations.DetectBranchRelations()
            ' The three scoring passes run after all detection passes, in this fixed order.
            PillarRelations.ScoreStemAdjacency()
            PillarRelations.ScoreElementRelations()
            PillarRelations.ScoreHarmfulPairs()
            ' Refresh repaints the print control in the middle of the build, so the waiting text
            ' appears while the long work below continues.
            GetPrintControl().Refresh()

            StemBranchRules.ComputeYearPillarScores()

            ' PillarGanZhi(1) to (4) is read after this point for the 伏吟 rows, the four-great-void
            ' lookup, the yearly general and the holistic number.
            FourPillarsChart.AnalyzeChart()
            BaZiPatternDeterminer.InitializeAll()
            LifeStageCalculator.InitializeStemFlags()
            ' PillarIndex falls into five bands with boundaries at -20, -5, 5 and 20. A boundary
            ' value joins the band nearer zero: -20 gives 八字偏弱, -5 and 5 give 八字平和, and 20 gives
            ' 八字偏旺. Beyond the boundaries, -21 gives 八字过弱 and 21 gives 八字过旺.
            If BaZiPatternDeterminer.PillarIndex < -20 Then strengthText = "八字过弱"
            If BaZiPatternDeterminer.PillarIndex >= -20 And BaZiPatternDeterminer.PillarIndex < -5 Then strengthText = "八字偏弱"
            If BaZiPatternDeterminer.PillarIndex >= -5 And BaZiPatternDeterminer.PillarIndex <= 5 Then strengthText = "八字平和"
            If BaZiPatternDeterminer.PillarIndex > 5 And BaZiPatternDeterminer.PillarIndex <= 20 Then strengthText = "八字偏旺"
            If BaZiPatternDeterminer.PillarIndex > 20 Then strengthText = "八字过旺"

            ' Hidden-stem scoring runs after the strength bands are read, so it does not change
            ' strengthText.
            PillarRelations.ScoreHiddenStems()

            ' GodText holds two lines: the four stems on the first and their branches on the
            ' second, separated by single spaces. It goes to TextBox1 at the end of a registered
            ' build.
            BaziChart.GodText = ""
            BaziChart.GodText = BaziChart.GodText & BaziChart.PillarNames(1) & " " & BaziChart.PillarNames(3) & " " & BaziChart.PillarNames(5) & " " & BaziChart.PillarNames(7) & vbCrLf & BaziChart.PillarNames(2) & " " & BaziChart.PillarNames(4) & " " & BaziChart.PillarNames(6) & " " & BaziChart.PillarNames(8)

            ' A name that is blank after Trim shows only BlankText followed by three full-width
            ' spaces. Otherwise the name, as typed and untrimmed, comes first, with BlankText in
            ' full-width brackets.
            If Trim(GetInputTextBox().Text) = "" Then
                _headerText = _headerText & BaziChart.BlankText & "　　　"
            Else
                _headerText = _headerText & GetInputTextBox().Text & "（" & BaziChart.BlankText & "） "
            End If
            ' For an unknown place the header has two lines, place and clock time. A known place
            ' adds longitude and latitude and a third line with the true solar time and weekday.
            If BirthData.IsPlaceUnknown Then
                _headerText = _headerText & "出生地区：" & "未知" & vbCrLf & "公历日期：" & BirthData.SolarYear & "年" & BirthData.SolarMonth & "月" & BirthData.SolarDay & "日" & BirthData.BirthHour & "时" & BirthData.BirthMinute & "分出生（北京时间）" & vbCrLf
            Else
                _headerText = _headerText & "出生地区：" & GetComboBox1().Text & GetComboBox0().Text & "　经度：" & BirthData.Longitude & " 纬度：" & BirthData.Latitude & vbCrLf &
                    "公历日期：" & BirthData.SolarYear & "年" & BirthData.SolarMonth & "月" & BirthData.SolarDay & "日" & BirthData.BirthHour & "时" & BirthData.BirthMinute & "分出生（北京时间）" & vbCrLf &
                    "真太阳时：" & BaziChart.TrueSolarYear & "年" & BaziChart.TrueSolarMonth & "月" & BaziChart.TrueSolarDay & "日" & BaziChart.TrueSolarHour & "时" & BaziChart.TrueSolarMinute & "分，" &
                    BaziChart.WeekdayNames(Weekday(CDate(BaziChart.TrueSolarYear & "-" & BaziChart.TrueSolarMonth & "-" & BaziChart.TrueSolarDay), FirstDayOfWeek.Monday)) & vbCrLf
            End If

            ' PengZuText is assigned here, not appended to, so it starts with the header followed
            ' by the lunar date row.
            BaziChart.PengZuText = _headerText & "　　　　　" & BaziChart.ToChineseYearDigits(BaziChart.LunarBirthYear) & "年　　" & leapMark & BaziChart.ChineseMonthNames(BaziChart.LunarBirthMonth)
            ' Months 11 and 12 get one full-width space fewer after 月 than months 1 to 10. Each
            ' layout below repeats this rule with its own spacing.
            If BaziChart.LunarBirthMonth <= 10 Then
                BaziChart.PengZuText = BaziChart.PengZuText & "月　　　　　"
            Else
                BaziChart.PengZuText = BaziChart.PengZuText & "月　　　　"
            End If
            ' ChineseDayNames and ChineseMonthNames are indexed directly by the lunar day and
            ' month numbers.
            BaziChart.PengZuText = BaziChart.PengZuText & BaziChart.ChineseDayNames(BaziChart.LunarBirthDay) & "日　　　　" & BaziChart.PillarNames(8) & "时" & vbCrLf & vbCrLf
            ' ColumnLabels supplies three of the four column titles. The third title, 日, is a
            ' literal in the string.
            BaziChart.PengZuText = BaziChart.PengZuText & "　　　　　　" & LifeStageCalculator.ColumnLabels(0) & "　　　　　　" & LifeStageCalculator.ColumnLabels(1) & "　　　　　　日　　　　　　" & LifeStageCalculator.ColumnLabels(2) & vbCrLf
            BaziChart.PengZuText = BaziChart.PengZuText & "八字：　　　" & BaziChart.PillarNames(1) & BaziChart.PillarNames(2) & "　　　　　" & BaziChart.PillarNames(3) & BaziChart.PillarNames(4) & "　　　　　" & BaziChart.PillarNames(5) & BaziChart.PillarNames(6) & "　　　　　" & BaziChart.PillarNames(7) & BaziChart.PillarNames(8) & vbCrLf
            ' PillarBranches and PillarStems are read as four rows of three entries, one row per
            ' pillar in column order. The three entries of a row are printed side by side under
            ' that pillar.
            BaziChart.PengZuText = BaziChart.PengZuText & "　　　　　　" &
                LifeStageCalculator.PillarBranches(0, 0) & LifeStageCalculator.PillarBranches(0, 1) & LifeStageCalculator.PillarBranches(0, 2) & "　　　　" &
                LifeStageCalculator.PillarBranches(1, 0) & LifeStageCalculator.PillarBranches(1, 1) & LifeStageCalculator.PillarBranches(1, 2) & "　　　　" &
                LifeStageCalculator.PillarBranches(2, 0) & LifeStageCalculator.PillarBranches(2, 1) & LifeStageCalculator.PillarBranches(2, 2) & "　　　　" &
                LifeStageCalculator.PillarBranches(3, 0) & LifeStageCalculator.PillarBranches(3, 1) & LifeStageCalculator.PillarBranches(3, 2) & vbCrLf
            BaziChart.PengZuText = BaziChart.PengZuText & "　　　　　　" &
                LifeStageCalculator.PillarStems(0, 0) & LifeStageCalculator.PillarStems(0, 1) & LifeStageCalculator.PillarStems(0, 2) & "　　　　" &
                LifeStageCalculator.PillarStems(1, 0) & LifeStageCalculator.PillarStems(1, 1) & LifeStageCalculator.PillarStems(1, 2) & "　　　　" &
                LifeStageCalculator.PillarStems(2, 0) & LifeStageCalculator.PillarStems(2, 1) & LifeStageCalculator.PillarStems(2, 2) & "　　　　" &
                LifeStageCalculator.PillarStems(3, 0) & LifeStageCalculator.PillarStems(3, 1) & LifeStageCalculator.PillarStems(3, 2) & vbCrLf
            ' The start of luck is printed as years, months and days after birth (YearsToLuckStart,
            ' MonthsToLuckStart, DaysToLuckStart). The change date inside each change year comes from
            ' LuckChangeMonth and LuckChangeDay computed above.
            BaziChart.PengZuText = BaziChart.PengZuText & vbCrLf & "命主从" & BaziChart.YearsToLuckStart & "岁" & BaziChart.MonthsToLuckStart & "月" & BaziChart.DaysToLuckStart & "天开始行大运，于每一交运年的" & BaziChart.ChineseMonthNames(BaziChart.LuckChangeMonth) & "月" & BaziChart.ChineseDayNames(BaziChart.LuckChangeDay) & "日交运。" & vbCrLf & vbCrLf
            ' CycleStemMarks gives one mark per luck pillar, printed above the eight LuckPillars
            ' entries in the same order.
            BaziChart.PengZuText = BaziChart.PengZuText & "　　　" & LifeStageCalculator.CycleStemMarks(0) & "　　　" & LifeStageCalculator.CycleStemMarks(1) & "　　　" & LifeStageCalculator.CycleStemMarks(2) & "　　　" & LifeStageCalculator.CycleStemMarks(3) & "　　　" & LifeStageCalculator.CycleStemMarks(4) & "　　　" & LifeStageCalculator.CycleStemMarks(5) & "　　　" & LifeStageCalculator.CycleStemMarks(6) & "　　　" & LifeStageCalculator.CycleStemMarks(7) & vbCrLf
            BaziChart.PengZuText = BaziChart.PengZuText & "大运：" & BaziChart.LuckPillars(0) & "　　" & BaziChart.LuckPillars(1) & "　　" & BaziChart.LuckPillars(2) & "　　" & BaziChart.LuckPillars(3) & "　　" & BaziChart.LuckPillars(4) & "　　" & BaziChart.LuckPillars(5) & "　　" & BaziChart.LuckPillars(6) & "　　" & BaziChart.LuckPillars(7) & vbCrLf
            ' Ages go up by ten from FirstLuckAge across the eight luck pillars: with FirstLuckAge
            ' 4 the row reads 4, 14, 24 up to 74. A one-digit first age gets an extra half-width
            ' space, so the second age starts in the same column as after a two-digit one.
            BaziChart.PengZuText = BaziChart.PengZuText & "　　　" & BaziChart.FirstLuckAge
            If BaziChart.FirstLuckAge < 10 Then
                BaziChart.PengZuText = BaziChart.PengZuText & "　　　 "
            Else
                BaziChart.PengZuText = BaziChart.PengZuText & "　　　"
            End If
            BaziChart.PengZuText = BaziChart.PengZuText & (BaziChart.FirstLuckAge + 10) & "　　　" & (BaziChart.FirstLuckAge + 20) & "　　　" & (BaziChart.FirstLuckAge + 30) & "　　　" & (BaziChart.FirstLuckAge + 40) & "　　　" & (BaziChart.FirstLuckAge + 50) & "　　　" & (BaziChart.FirstLuckAge + 60) & "　　　" & (BaziChart.FirstLuckAge + 70) & vbCrLf
            ' Each of the eight ColumnHeaders covers one ten-year luck period. LuckStartYear is used
            ' here as the calendar year of the first change, and every period starts and ends on
            ' the same month and day. Example: LuckStartYear 1994 gives 1994 to 2004 for the first
            ' header and 2064 to 2074 for the eighth, 80 years in all. These headers must be
            ' filled before the fortune report built further down.
            FortuneReportBuilder.ColumnHeaders(0) = BaziChart.LuckStartYear & "年" & BaziChart.ChineseMonthNames(BaziChart.LuckChangeMonth) & "月" & BaziChart.ChineseDayNames(BaziChart.LuckChangeDay) & "日--" & (BaziChart.LuckStartYear + 10) & "年" & BaziChart.ChineseMonthNames(BaziChart.LuckChangeMonth) & "月" & BaziChart.ChineseDayNames(BaziChart.LuckChangeDay) & "日"
            FortuneReportBuilder.ColumnHeaders(1) = (BaziChart.LuckStartYear + 10) & "年" & BaziChart.ChineseMonthNames(BaziChart.LuckChangeMonth) & "月" & BaziChart.ChineseDayNames(BaziChart.LuckChangeDay) & "日--" & (BaziChart.LuckStartYear + 20) & "年" & BaziChart.ChineseMonthNames(BaziChart.LuckChangeMonth) & "月" & BaziChart.ChineseDayNames(BaziChart.LuckChangeDay) & "日"
            FortuneReportBuilder.ColumnHeaders(2) = (BaziChart.LuckStartYear + 20) & "年" & BaziChart.ChineseMonthNames(BaziChart.LuckChangeMonth) & "月" & BaziChart.ChineseDayNames(BaziChart.LuckChangeDay) & "日--" & (BaziChart.LuckStartYear + 30) & "年" & BaziChart.ChineseMonthNames(BaziChart.LuckChangeMonth) & "月" & BaziChart.ChineseDayNames(BaziChart.LuckChangeDay) & "日"
            FortuneReportBuilder.ColumnHeaders(3) = (BaziChart.LuckStartYear + 30) & "年" & BaziChart.ChineseMonthNames(BaziChart.LuckChangeMonth) & "月" & BaziChart.ChineseDayNames(BaziChart.LuckChangeDay) & "日--" & (BaziChart.LuckStartYear + 40) & "年" & BaziChart.ChineseMonthNames(BaziChart.LuckChangeMonth) & "月" & BaziChart.ChineseDayNames(BaziChart.LuckChangeDay) & "日"
            FortuneReportBuilder.ColumnHeaders(4) = (BaziChart.LuckStartYear + 40) & "年" & BaziChart.ChineseMonthNames(BaziChart.LuckChangeMonth) & "月" & BaziChart.ChineseDayNames(BaziChart.LuckChangeDay) & "日--" & (BaziChart.LuckStartYear + 50) & "年" & BaziChart.ChineseMonthNames(BaziChart.LuckChangeMonth) & "月" & BaziChart.ChineseDayNames(BaziChart.LuckChangeDay) & "日"
            FortuneReportBuilder.ColumnHeaders(5) = (BaziChart.LuckStartYear + 50) & "年" & BaziChart.ChineseMonthNames(BaziChart.LuckChangeMonth) & "月" & BaziChart.ChineseDayNames(BaziChart.LuckChangeDay) & "日--" & (BaziChart.LuckStartYear + 60) & "年" & BaziChart.ChineseMonthNames(BaziChart.LuckChangeMonth) & "月" & BaziChart.ChineseDayNames(BaziChart.LuckChangeDay) & "日"
            FortuneReportBuilder.ColumnHeaders(6) = (BaziChart.LuckStartYear + 60) & "年" & BaziChart.ChineseMonthNames(BaziChart.LuckChangeMonth) & "月" & BaziChart.ChineseDayNames(BaziChart.LuckChangeDay) & "日--" & (BaziChart.LuckStartYear + 70) & "年" & BaziChart.ChineseMonthNames(BaziChart.LuckChangeMonth) & "月" & BaziChart.ChineseDayNames(BaziChart.LuckChangeDay) & "日"
            FortuneReportBuilder.ColumnHeaders(7) = (BaziChart.LuckStartYear + 70) & "年" & BaziChart.ChineseMonthNames(BaziChart.LuckChangeMonth) & "月" & BaziChart.ChineseDayNames(BaziChart.LuckChangeDay) & "日--" & (BaziChart.LuckStartYear + 80) & "年" & BaziChart.ChineseMonthNames(BaziChart.LuckChangeMonth) & "月" & BaziChart.ChineseDayNames(BaziChart.LuckChangeDay) & "日"

            ' The years row lines up under the ages: LuckStartYear plus 0, 10 and so on up to 70,
            ' one per luck pillar.
            BaziChart.PengZuText = BaziChart.PengZuText & "　　　" & BaziChart.LuckStartYear & "　　" & (BaziChart.LuckStartYear + 10) & "　　" & (BaziChart.LuckStartYear + 20) & "　　" & (BaziChart.LuckStartYear + 30) & "　　" & (BaziChart.LuckStartYear + 40) & "　　" & (BaziChart.LuckStartYear + 50) & "　　" & (BaziChart.LuckStartYear + 60) & "　　" & (BaziChart.LuckStartYear + 70) & vbCrLf
            ' Three layout options follow (UseVerticalLayoutYearLeft, UseVerticalLayoutYearRight and
            ' UseHorizontalLayout). Each replaces WarningText with the header plus its own chart text,
            ' so when several are set the last one wins. When none is set, WarningText is still empty
            ' from the start of the method and the report opens with the star summary, without
            ' the header.
            If BaziChart.UseVerticalLayoutYearLeft Then
                ' Cleared and then assigned, so this layout starts fresh on every build.
                BaziChart.FirstLineText = ""
                ' The left layout runs year, month, day and hour from left to right. Each pillar
                ' is printed as a stem above its branch, unlike the horizontal layout, which joins
                ' them on one row.
                BaziChart.FirstLineText = "　　　　" & BaziChart.ToChineseYearDigits(BaziChart.LunarBirthYear) & "年　　" & leapMark & BaziChart.ChineseMonthNames(BaziChart.LunarBirthMonth)
                If BaziChart.LunarBirthMonth <= 10 Then
                    BaziChart.FirstLineText = BaziChart.FirstLineText & "月　　　　"
                Else
                    BaziChart.FirstLineText = BaziChart.FirstLineText & "月　　　"
                End If
                BaziChart.FirstLineText = BaziChart.FirstLineText & BaziChart.ChineseDayNames(BaziChart.LunarBirthDay) & "日　　　" & BaziChart.PillarNames(8) & "时" & vbCrLf & vbCrLf
                BaziChart.FirstLineText = BaziChart.FirstLineText & "　　　　　　" & LifeStageCalculator.ColumnLabels(0) & "　　　　　" & LifeStageCalculator.ColumnLabels(1) & "　　　　　日　　　　　" & LifeStageCalculator.ColumnLabels(2) & vbCrLf
                ' XunKong is looked up for the day pillar, PillarNames(5) and (6) joined, and
                ' shown in brackets after the branch row.
                BaziChart.FirstLineText = BaziChart.FirstLineText & "八字：　　　" & BaziChart.PillarNames(1) & "　　　　　" & BaziChart.PillarNames(3) & "　　　　　" & BaziChart.PillarNames(5) & "　　　　　" & BaziChart.PillarNames(7) & vbCrLf &
                    "　　　　　　" & BaziChart.PillarNames(2) & "　　　　　" & BaziChart.PillarNames(4) & "　　　　　" & BaziChart.PillarNames(6) & "　　　　　" & BaziChart.PillarNames(8) & "　　[" & StarRules.GetXunKong(BaziChart.PillarNames(5) & BaziChart.PillarNames(6)) & "空]" & vbCrLf
                BaziChart.FirstLineText = BaziChart.FirstLineText & "　　　　　" &
                    LifeStageCalculator.PillarBranches(0, 0) & LifeStageCalculator.PillarBranches(0, 1) & LifeStageCalculator.PillarBranches(0, 2) & "　　　" &
                    LifeStageCalculator.PillarBranches(1, 0) & LifeStageCalculator.PillarBranches(1, 1) & LifeStageCalculator.PillarBranches(1, 2) & "　　　" &
                    LifeStageCalculator.PillarBranches(2, 0) & LifeStageCalculator.PillarBranches(2, 1) & LifeStageCalculator.PillarBranches(2, 2) & "　　　" &
                    LifeStageCalculator.PillarBranches(3, 0) & LifeStageCalculator.PillarBranches(3, 1) & LifeStageCalculator.PillarBranches(3, 2) & vbCrLf
                BaziChart.FirstLineText = BaziChart.FirstLineText & "　　　　　" &
                    LifeStageCalculator.PillarStems(0, 0) & LifeStageCalculator.PillarStems(0, 1) & LifeStageCalculator.PillarStems(0, 2) & "　　　" &
                    LifeStageCalculator.PillarStems(1, 0) & LifeStageCalculator.PillarStems(1, 1) & LifeStageCalculator.PillarStems(1, 2) & "　　　" &
                    LifeStageCalculator.PillarStems(2, 0) & LifeStageCalculator.PillarStems(2, 1) & LifeStageCalculator.PillarStems(2, 2) & "　　　" &
                    LifeStageCalculator.PillarStems(3, 0) & LifeStageCalculator.PillarStems(3, 1) & LifeStageCalculator.PillarStems(3, 2) & vbCrLf
                ' The life stage of each natal branch is taken against the day stem
                ' PillarNames(5), in the same column order as the pillars.
                BaziChart.FirstLineText = BaziChart.FirstLineText & "四支旺衰：　" & LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) & "　　　　　" & LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) & "　　　　　" & LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) & "　　　　　" & LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) & vbCrLf
                ' BuildPillarConflicts runs right before GridTableA is read. Rows 1 and 2 and
                ' columns 1 to 4 are used, one column per pillar, while the 伏吟 row prints
                ' PillarGanZhi(1) to (4) directly.
                If BaziChart.ShowFanyinFuyinTable Then
                    BaziChart.BuildPillarConflicts()
                    BaziChart.FirstLineText = BaziChart.FirstLineText & "反吟：　　　" & BaziChart.GridTableA(1, 1) & "　　　　" & BaziChart.GridTableA(1, 2) & "　　　　" & BaziChart.GridTableA(1, 3) & "　　　　" & BaziChart.GridTableA(1, 4) & vbCrLf &
                        "　　　　　　" & BaziChart.GridTableA(2, 1) & "　　　　" & BaziChart.GridTableA(2, 2) & "　　　　" & BaziChart.GridTableA(2, 3) & "　　　　" & BaziChart.GridTableA(2, 4) & vbCrLf &
                        "伏吟：　　　" & FourPillarsChart.PillarGanZhi(1) & "　　　　" & FourPillarsChart.PillarGanZhi(2) & "　　　　" & FourPillarsChart.PillarGanZhi(3) & "　　　　" & FourPillarsChart.PillarGanZhi(4) & vbCrLf & vbCrLf
                Else
                    ' Without the table, a single blank line keeps ElementText apart from the rows
                    ' above.
                    BaziChart.FirstLineText = BaziChart.FirstLineText & vbCrLf
                End If
                BaziChart.FirstLineText = BaziChart.FirstLineText & BaziChart.ElementText & vbCrLf & vbCrLf
                BaziChart.FirstLineText = BaziChart.FirstLineText & "命主从" & BaziChart.YearsToLuckStart & "岁" & BaziChart.MonthsToLuckStart & "月" & BaziChart.DaysToLuckStart & "天开始行大运，于每一交运年的" & BaziChart.ChineseMonthNames(BaziChart.LuckChangeMonth) & "月" & BaziChart.ChineseDayNames(BaziChart.LuckChangeDay) & "日交运。" & vbCrLf & vbCrLf
                BaziChart.FirstLineText = BaziChart.FirstLineText & "　　　　　 " & LifeStageCalculator.CycleStemMarks(0) & "　　　 " & LifeStageCalculator.CycleStemMarks(1) & "　　　 " & LifeStageCalculator.CycleStemMarks(2) & "　　　 " & LifeStageCalculator.CycleStemMarks(3) & "　　　 " & LifeStageCalculator.CycleStemMarks(4) & "　　　 " & LifeStageCalculator.CycleStemMarks(5) & "　　　 " & LifeStageCalculator.CycleStemMarks(6) & "　　　 " & LifeStageCalculator.CycleStemMarks(7) & vbCrLf
                ' Mid$ splits each luck pillar into its first character, on the stem row, and its
                ' second, on the branch row, so the eight pillars stand vertically like the natal
                ' ones. Mid$ returns an empty string where a pillar is shorter than that.
                BaziChart.FirstLineText = BaziChart.FirstLineText & "大运：　　 " & Mid$(BaziChart.LuckPillars(0), 1, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(1), 1, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(2), 1, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(3), 1, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(4), 1, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(5), 1, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(6), 1, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(7), 1, 1) & vbCrLf &
                    "　　　　　 " & Mid$(BaziChart.LuckPillars(0), 2, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(1), 2, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(2), 2, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(3), 2, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(4), 2, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(5), 2, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(6), 2, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(7), 2, 1) & vbCrLf
                ' CycleStems and CycleBranches are read as eight rows of three entries, one row
                ' per luck pillar, in the same order as LuckPillars.
                BaziChart.FirstLineText = BaziChart.FirstLineText & "　　　　 " &
                    LifeStageCalculator.CycleStems(0, 0) & LifeStageCalculator.CycleStems(0, 1) & LifeStageCalculator.CycleStems(0, 2) & "　 " &
                    LifeStageCalculator.CycleStems(1, 0) & LifeStageCalculator.CycleStems(1, 1) & LifeStageCalculator.CycleStems(1, 2) & "　 " &
                    LifeStageCalculator.CycleStems(2, 0) & LifeStageCalculator.CycleStems(2, 1) & LifeStageCalculator.CycleStems(2, 2) & "　 " &
                    LifeStageCalculator.CycleStems(3, 0) & LifeStageCalculator.CycleStems(3, 1) & LifeStageCalculator.CycleStems(3, 2) & "　 " &
                    LifeStageCalculator.CycleStems(4, 0) & LifeStageCalculator.CycleStems(4, 1) & LifeStageCalculator.CycleStems(4, 2) & "　 " &
                    LifeStageCalculator.CycleStems(5, 0) & LifeStageCalculator.CycleStems(5, 1) & LifeStageCalculator.CycleStems(5, 2) & "　 " &
                    LifeStageCalculator.CycleStems(6, 0) & LifeStageCalculator.CycleStems(6, 1) & LifeStageCalculator.CycleStems(6, 2) & "　 " &
                    LifeStageCalculator.CycleStems(7, 0) & LifeStageCalculator.CycleStems(7, 1) & LifeStageCalculator.CycleStems(7, 2) & vbCrLf
                BaziChart.FirstLineText = BaziChart.FirstLineText & "　　　　 " &
                    LifeStageCalculator.CycleBranches(0, 0) & LifeStageCalculator.CycleBranches(0, 1) & LifeStageCalculator.CycleBranches(0, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(1, 0) & LifeStageCalculator.CycleBranches(1, 1) & LifeStageCalculator.CycleBranches(1, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(2, 0) & LifeStageCalculator.CycleBranches(2, 1) & LifeStageCalculator.CycleBranches(2, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(3, 0) & LifeStageCalculator.CycleBranches(3, 1) & LifeStageCalculator.CycleBranches(3, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(4, 0) & LifeStageCalculator.CycleBranches(4, 1) & LifeStageCalculator.CycleBranches(4, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(5, 0) & LifeStageCalculator.CycleBranches(5, 1) & LifeStageCalculator.CycleBranches(5, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(6, 0) & LifeStageCalculator.CycleBranches(6, 1) & LifeStageCalculator.CycleBranches(6, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(7, 0) & LifeStageCalculator.CycleBranches(7, 1) & LifeStageCalculator.CycleBranches(7, 2) & vbCrLf
                ' The same padding rule for a one-digit first age as in PengZuText, with this
                ' layout's spacing.
                If BaziChart.FirstLuckAge < 10 Then
                    BaziChart.FirstLineText = BaziChart.FirstLineText & "　　　　　 " & BaziChart.FirstLuckAge & "　　　　"
                Else
                    BaziChart.FirstLineText = BaziChart.FirstLineText & "　　　　　 " & BaziChart.FirstLuckAge & "　　　 "
                End If
                BaziChart.FirstLineText = BaziChart.FirstLineText & (BaziChart.FirstLuckAge + 10) & "　　　 " & (BaziChart.FirstLuckAge + 20) & "　　　 " & (BaziChart.FirstLuckAge + 30) & "　　　 " & (BaziChart.FirstLuckAge + 40) & "　　　 " & (BaziChart.FirstLuckAge + 50) & "　　　 " & (BaziChart.FirstLuckAge + 60) & "　　　 " & (BaziChart.FirstLuckAge + 70) & vbCrLf
                BaziChart.FirstLineText = BaziChart.FirstLineText & "　　　　　 " & BaziChart.LuckStartYear & "　　 " & (BaziChart.LuckStartYear + 10) & "　　 " & (BaziChart.LuckStartYear + 20) & "　　 " & (BaziChart.LuckStartYear + 30) & "　　 " & (BaziChart.LuckStartYear + 40) & "　　 " & (BaziChart.LuckStartYear + 50) & "　　 " & (BaziChart.LuckStartYear + 60) & "　 　" & (BaziChart.LuckStartYear + 70) & vbCrLf
                ' Each luck pillar's branch, its second character, is given its life stage against
                ' the day stem.
                BaziChart.FirstLineText = BaziChart.FirstLineText & "运支旺衰：" & " " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(0), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(1), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(2), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(3), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(4), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(5), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(6), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(7), 2, 1)) & vbCrLf
                ' BuildLuckConflicts fills GridTableB, which is read as rows 1 and 2 by columns 1
                ' to 8, one column per luck pillar.
                If BaziChart.ShowFanyinFuyinTable Then
                    BaziChart.BuildLuckConflicts()
                    BaziChart.FirstLineText = BaziChart.FirstLineText & "反吟：　　 " & BaziChart.GridTableB(1, 1) & "　　 " & BaziChart.GridTableB(1, 2) & "　　 " & BaziChart.GridTableB(1, 3) & "　　 " & BaziChart.GridTableB(1, 4) & "　　 " & BaziChart.GridTableB(1, 5) & "　　 " & BaziChart.GridTableB(1, 6) & "　　 " & BaziChart.GridTableB(1, 7) & "　　 " & BaziChart.GridTableB(1, 8) & vbCrLf &
                        "　　　　　 " & BaziChart.GridTableB(2, 1) & "　　 " & BaziChart.GridTableB(2, 2) & "　　 " & BaziChart.GridTableB(2, 3) & "　　 " & BaziChart.GridTableB(2, 4) & "　　 " & BaziChart.GridTableB(2, 5) & "　　 " & BaziChart.GridTableB(2, 6) & "　　 " & BaziChart.GridTableB(2, 7) & "　　 " & BaziChart.GridTableB(2, 8) & vbCrLf &
                        "伏吟：　　 " & BaziChart.LuckPillars(0) & "　　 " & BaziChart.LuckPillars(1) & "　　 " & BaziChart.LuckPillars(2) & "　　 " & BaziChart.LuckPillars(3) & "　　 " & BaziChart.LuckPillars(4) & "　　 " & BaziChart.LuckPillars(5) & "　　 " & BaziChart.LuckPillars(6) & "　　 " & BaziChart.LuckPillars(7) & vbCrLf
                Else
                    BaziChart.FirstLineText = BaziChart.FirstLineText
                End If
                ' Tables.InitializeTables runs just before DisplayNames and CodeValues are read.
                ' Both are read at first index 1 to 9 and second index 1 to 10, and each printed
                ' line takes one second index while the first runs from 1 to 9.
                Tables.InitializeTables()

                BaziChart.FirstLineText = BaziChart.FirstLineText &
                    "　" & Tables.DisplayNames(1, 1) & Tables.CodeValues(1, 1) & " " & Tables.DisplayNames(2, 1) & Tables.CodeValues(2, 1) & " " & Tables.DisplayNames(3, 1) & Tables.CodeValues(3, 1) & " " & Tables.DisplayNames(4, 1) & Tables.CodeValues(4, 1) & " " & Tables.DisplayNames(5, 1) & Tables.CodeValues(5, 1) & " " & Tables.DisplayNames(6, 1) & Tables.CodeValues(6, 1) & " " & Tables.DisplayNames(7, 1) & Tables.CodeValues(7, 1) & " " & Tables.DisplayNames(8, 1) & Tables.CodeValues(8, 1) & " " & Tables.DisplayNames(9, 1) & Tables.CodeValues(9, 1) & vbCrLf &
                    "　" & Tables.DisplayNames(1, 2) & Tables.CodeValues(1, 2) & " " & Tables.DisplayNames(2, 2) & Tables.CodeValues(2, 2) & " " & Tables.DisplayNames(3, 2) & Tables.CodeValues(3, 2) & " " & Tables.DisplayNames(4, 2) & Tables.CodeValues(4, 2) & " " & Tables.DisplayNames(5, 2) & Tables.CodeValues(5, 2) & " " & Tables.DisplayNames(6, 2) & Tables.CodeValues(6, 2) & " " & Tables.DisplayNames(7, 2) & Tables.CodeValues(7, 2) & " " & Tables.DisplayNames(8, 2) & Tables.CodeValues(8, 2) & " " & Tables.DisplayNames(9, 2) & Tables.CodeValues(9, 2) & vbCrLf &
                    "　" & Tables.DisplayNames(1, 3) & Tables.CodeValues(1, 3) & " " & Tables.DisplayNames(2, 3) & Tables.CodeValues(2, 3) & " " & Tables.DisplayNames(3, 3) & Tables.CodeValues(3, 3) & " " & Tables.DisplayNames(4, 3) & Tables.CodeValues(4, 3) & " " & Tables.DisplayNames(5, 3) & Tables.CodeValues(5, 3) & " " & Tables.DisplayNames(6, 3) & Tables.CodeValues(6, 3) & " " & Tables.DisplayNames(7, 3) & Tables.CodeValues(7, 3) & " " & Tables.DisplayNames(8, 3) & Tables.CodeValues(8, 3) & " " & Tables.DisplayNames(9, 3) & Tables.CodeValues(9, 3) & vbCrLf &
                    "　" & Tables.DisplayNames(1, 4) & Tables.CodeValues(1, 4) & " " & Tables.DisplayNames(2, 4) & Tables.CodeValues(2, 4) & " " & Tables.DisplayNames(3, 4) & Tables.CodeValues(3, 4) & " " & Tables.DisplayNames(4, 4) & Tables.CodeValues(4, 4) & " " & Tables.DisplayNames(5, 4) & Tables.CodeValues(5, 4) & " " & Tables.DisplayNames(6, 4) & Tables.CodeValues(6, 4) & " " & Tables.DisplayNames(7, 4) & Tables.CodeValues(7, 4) & " " & Tables.DisplayNames(8, 4) & Tables.CodeValues(8, 4) & " " & Tables.DisplayNames(9, 4) & Tables.CodeValues(9, 4) & vbCrLf &
                    "　" & Tables.DisplayNames(1, 5) & Tables.CodeValues(1, 5) & " " & Tables.DisplayNames(2, 5) & Tables.CodeValues(2, 5) & " " & Tables.DisplayNames(3, 5) & Tables.CodeValues(3, 5) & " " & Tables.DisplayNames(4, 5) & Tables.CodeValues(4, 5) & " " & Tables.DisplayNames(5, 5) & Tables.CodeValues(5, 5) & " " & Tables.DisplayNames(6, 5) & Tables.CodeValues(6, 5) & " " & Tables.DisplayNames(7, 5) & Tables.CodeValues(7, 5) & " " & Tables.DisplayNames(8, 5) & Tables.CodeValues(8, 5) & " " & Tables.DisplayNames(9, 5) & Tables.CodeValues(9, 5) & vbCrLf &
                    "　" & Tables.DisplayNames(1, 6) & Tables.CodeValues(1, 6) & " " & Tables.DisplayNames(2, 6) & Tables.CodeValues(2, 6) & " " & Tables.DisplayNames(3, 6) & Tables.CodeValues(3, 6) & " " & Tables.DisplayNames(4, 6) & Tables.CodeValues(4, 6) & " " & Tables.DisplayNames(5, 6) & Tables.CodeValues(5, 6) & " " & Tables.DisplayNames(6, 6) & Tables.CodeValues(6, 6) & " " & Tables.DisplayNames(7, 6) & Tables.CodeValues(7, 6) & " " & Tables.DisplayNames(8, 6) & Tables.CodeValues(8, 6) & " " & Tables.DisplayNames(9, 6) & Tables.CodeValues(9, 6) & vbCrLf &
                    "　" & Tables.DisplayNames(1, 7) & Tables.CodeValues(1, 7) & " " & Tables.DisplayNames(2, 7) & Tables.CodeValues(2, 7) & " " & Tables.DisplayNames(3, 7) & Tables.CodeValues(3, 7) & " " & Tables.DisplayNames(4, 7) & Tables.CodeValues(4, 7) & " " & Tables.DisplayNames(5, 7) & Tables.CodeValues(5, 7) & " " & Tables.DisplayNames(6, 7) & Tables.CodeValues(6, 7) & " " & Tables.DisplayNames(7, 7) & Tables.CodeValues(7, 7) & " " & Tables.DisplayNames(8, 7) & Tables.CodeValues(8, 7) & " " & Tables.DisplayNames(9, 7) & Tables.CodeValues(9, 7) & vbCrLf &
                    "　" & Tables.DisplayNames(1, 8) & Tables.CodeValues(1, 8) & " " & Tables.DisplayNames(2, 8) & Tables.CodeValues(2, 8) & " " & Tables.DisplayNames(3, 8) & Tables.CodeValues(3, 8) & " " & Tables.DisplayNames(4, 8) & Tables.CodeValues(4, 8) & " " & Tables.DisplayNames(5, 8) & Tables.CodeValues(5, 8) & " " & Tables.DisplayNames(6, 8) & Tables.CodeValues(6, 8) & " " & Tables.DisplayNames(7, 8) & Tables.CodeValues(7, 8) & " " & Tables.DisplayNames(8, 8) & Tables.CodeValues(8, 8) & " " & Tables.DisplayNames(9, 8) & Tables.CodeValues(9, 8) & vbCrLf &
                    "　" & Tables.DisplayNames(1, 9) & Tables.CodeValues(1, 9) & " " & Tables.DisplayNames(2, 9) & Tables.CodeValues(2, 9) & " " & Tables.DisplayNames(3, 9) & Tables.CodeValues(3, 9) & " " & Tables.DisplayNames(4, 9) & Tables.CodeValues(4, 9) & " " & Tables.DisplayNames(5, 9) & Tables.CodeValues(5, 9) & " " & Tables.DisplayNames(6, 9) & Tables.CodeValues(6, 9) & " " & Tables.DisplayNames(7, 9) & Tables.CodeValues(7, 9) & " " & Tables.DisplayNames(8, 9) & Tables.CodeValues(8, 9) & " " & Tables.DisplayNames(9, 9) & Tables.CodeValues(9, 9) & vbCrLf &
                    "　" & Tables.DisplayNames(1, 10) & Tables.CodeValues(1, 10) & " " & Tables.DisplayNames(2, 10) & Tables.CodeValues(2, 10) & " " & Tables.DisplayNames(3, 10) & Tables.CodeValues(3, 10) & " " & Tables.DisplayNames(4, 10) & Tables.CodeValues(4, 10) & " " & Tables.DisplayNames(5, 10) & Tables.CodeValues(5, 10) & " " & Tables.DisplayNames(6, 10) & Tables.CodeValues(6, 10) & " " & Tables.DisplayNames(7, 10) & Tables.CodeValues(7, 10) & " " & Tables.DisplayNames(8, 10) & Tables.CodeValues(8, 10) & " " & Tables.DisplayNames(9, 10) & Tables.CodeValues(9, 10) & vbCrLf

                ' WarningText is replaced, not appended to, so it now starts with the header
                ' followed by this layout.
                BaziChart.WarningText = _headerText & BaziChart.FirstLineText & vbCrLf
            End If
            ' The right layout mirrors the left, with the same values in reverse column order:
            ' hour first and year last. Every four-pillar, eight-luck and nine-entry table is read
            ' from its highest index down.
            If BaziChart.UseVerticalLayoutYearRight Then
                BaziChart.SecondLineText = ""
                ' The lunar date line is reversed as well: hour, day, month, then year.
                BaziChart.SecondLineText = "　　　　　　" & BaziChart.PillarNames(8) & "时　　　" & BaziChart.ChineseDayNames(BaziChart.LunarBirthDay) & "日　　　" & leapMark & BaziChart.ChineseMonthNames(BaziChart.LunarBirthMonth)
                If BaziChart.LunarBirthMonth <= 10 Then
                    BaziChart.SecondLineText = BaziChart.SecondLineText & "月　　"
                Else
                    BaziChart.SecondLineText = BaziChart.SecondLineText & "月　"
                End If

                BaziChart.SecondLineText = BaziChart.SecondLineText & BaziChart.ToChineseYearDigits(BaziChart.LunarBirthYear) & "年" & vbCrLf & vbCrLf
                BaziChart.SecondLineText = BaziChart.SecondLineText & "　　　　　　" & LifeStageCalculator.ColumnLabels(2) & "　　　　　日　　　　　" & LifeStageCalculator.ColumnLabels(1) & "　　　　　" & LifeStageCalculator.ColumnLabels(0) & vbCrLf
                BaziChart.SecondLineText = BaziChart.SecondLineText & "八字：　　　" & BaziChart.PillarNames(7) & "　　　　　" & BaziChart.PillarNames(5) & "　　　　　" & BaziChart.PillarNames(3) & "　　　　　" & BaziChart.PillarNames(1) & vbCrLf &
                    "　　　　　　" & BaziChart.PillarNames(8) & "　　　　　" & BaziChart.PillarNames(6) & "　　　　　" & BaziChart.PillarNames(4) & "　　　　　" & BaziChart.PillarNames(2) & "　　[" & StarRules.GetXunKong(BaziChart.PillarNames(5) & BaziChart.PillarNames(6)) & "空]" & vbCrLf
                BaziChart.SecondLineText = BaziChart.SecondLineText & "　　　　　" &
                    LifeStageCalculator.PillarBranches(3, 0) & LifeStageCalculator.PillarBranches(3, 1) & LifeStageCalculator.PillarBranches(3, 2) & "　　　" &
                    LifeStageCalculator.PillarBranches(2, 0) & LifeStageCalculator.PillarBranches(2, 1) & LifeStageCalculator.PillarBranches(2, 2) & "　　　" &
                    LifeStageCalculator.PillarBranches(1, 0) & LifeStageCalculator.PillarBranches(1, 1) & LifeStageCalculator.PillarBranches(1, 2) & "　　　" &
                    LifeStageCalculator.PillarBranches(0, 0) & LifeStageCalculator.PillarBranches(0, 1) & LifeStageCalculator.PillarBranches(0, 2) & vbCrLf
                BaziChart.SecondLineText = BaziChart.SecondLineText & "　　　　　" &
                    LifeStageCalculator.PillarStems(3, 0) & LifeStageCalculator.PillarStems(3, 1) & LifeStageCalculator.PillarStems(3, 2) & "　　　" &
                    LifeStageCalculator.PillarStems(2, 0) & LifeStageCalculator.PillarStems(2, 1) & LifeStageCalculator.PillarStems(2, 2) & "　　　" &
                    LifeStageCalculator.PillarStems(1, 0) & LifeStageCalculator.PillarStems(1, 1) & LifeStageCalculator.PillarStems(1, 2) & "　　　" &
                    LifeStageCalculator.PillarStems(0, 0) & LifeStageCalculator.PillarStems(0, 1) & LifeStageCalculator.PillarStems(0, 2) & vbCrLf
                ' Branch life stages are read hour branch first (PillarNames 8, 6, 4, 2), matching
                ' the reversed columns.
                BaziChart.SecondLineText = BaziChart.SecondLineText & "四支旺衰：　" & LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) & "　　　　　" & LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) & "　　　　　" & LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) & "　　　　　" & LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) & vbCrLf
                If BaziChart.ShowFanyinFuyinTable Then
                    ' Each layout calls BuildPillarConflicts itself, so the table is filled even
                    ' when only this layout is selected.
                    BaziChart.BuildPillarConflicts()
                    BaziChart.SecondLineText = BaziChart.SecondLineText & "反吟：　　　" & BaziChart.GridTableA(1, 4) & "　　　　" & BaziChart.GridTableA(1, 3) & "　　　　" & BaziChart.GridTableA(1, 2) & "　　　　" & BaziChart.GridTableA(1, 1) & vbCrLf &
                        "　　　　　　" & BaziChart.GridTableA(2, 4) & "　　　　" & BaziChart.GridTableA(2, 3) & "　　　　" & BaziChart.GridTableA(2, 2) & "　　　　" & BaziChart.GridTableA(2, 1) & vbCrLf &
                        "伏吟：　　　" & FourPillarsChart.PillarGanZhi(4) & "　　　　" & FourPillarsChart.PillarGanZhi(3) & "　　　　" & FourPillarsChart.PillarGanZhi(2) & "　　　　" & FourPillarsChart.PillarGanZhi(1) & vbCrLf & vbCrLf
                Else
                    BaziChart.SecondLineText = BaziChart.SecondLineText & vbCrLf
                End If
                BaziChart.SecondLineText = BaziChart.SecondLineText & BaziChart.ElementText & vbCrLf & vbCrLf
                BaziChart.SecondLineText = BaziChart.SecondLineText & "命主从" & BaziChart.YearsToLuckStart & "岁" & BaziChart.MonthsToLuckStart & "月" & BaziChart.DaysToLuckStart & "天开始行大运，于每一交运年的" & BaziChart.ChineseMonthNames(BaziChart.LuckChangeMonth) & "月" & BaziChart.ChineseDayNames(BaziChart.LuckChangeDay) & "日交运。" & vbCrLf & vbCrLf
                ' Luck marks and pillars run from index 7 down to 0, so the first luck period sits
                ' in the rightmost column.
                BaziChart.SecondLineText = BaziChart.SecondLineText & "　　　　　 " & LifeStageCalculator.CycleStemMarks(7) & "　　　 " & LifeStageCalculator.CycleStemMarks(6) & "　　　 " & LifeStageCalculator.CycleStemMarks(5) & "　　　 " & LifeStageCalculator.CycleStemMarks(4) & "　　　 " & LifeStageCalculator.CycleStemMarks(3) & "　　　 " & LifeStageCalculator.CycleStemMarks(2) & "　　　 " & LifeStageCalculator.CycleStemMarks(1) & "　　　 " & LifeStageCalculator.CycleStemMarks(0) & vbCrLf
                BaziChart.SecondLineText = BaziChart.SecondLineText & "大运：　　 " & Mid$(BaziChart.LuckPillars(7), 1, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(6), 1, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(5), 1, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(4), 1, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(3), 1, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(2), 1, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(1), 1, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(0), 1, 1) & vbCrLf &
                    "　　　　　 " & Mid$(BaziChart.LuckPillars(7), 2, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(6), 2, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(5), 2, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(4), 2, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(3), 2, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(2), 2, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(1), 2, 1) & "　　　 " & Mid$(BaziChart.LuckPillars(0), 2, 1) & vbCrLf
                BaziChart.SecondLineText = BaziChart.SecondLineText & "　　　　 " &
                    LifeStageCalculator.CycleStems(7, 0) & LifeStageCalculator.CycleStems(7, 1) & LifeStageCalculator.CycleStems(7, 2) & "　 " &
                    LifeStageCalculator.CycleStems(6, 0) & LifeStageCalculator.CycleStems(6, 1) & LifeStageCalculator.CycleStems(6, 2) & "　 " &
                    LifeStageCalculator.CycleStems(5, 0) & LifeStageCalculator.CycleStems(5, 1) & LifeStageCalculator.CycleStems(5, 2) & "　 " &
                    LifeStageCalculator.CycleStems(4, 0) & LifeStageCalculator.CycleStems(4, 1) & LifeStageCalculator.CycleStems(4, 2) & "　 " &
                    LifeStageCalculator.CycleStems(3, 0) & LifeStageCalculator.CycleStems(3, 1) & LifeStageCalculator.CycleStems(3, 2) & "　 " &
                    LifeStageCalculator.CycleStems(2, 0) & LifeStageCalculator.CycleStems(2, 1) & LifeStageCalculator.CycleStems(2, 2) & "　 " &
                    LifeStageCalculator.CycleStems(1, 0) & LifeStageCalculator.CycleStems(1, 1) & LifeStageCalculator.CycleStems(1, 2) & "　 " &
                    LifeStageCalculator.CycleStems(0, 0) & LifeStageCalculator.CycleStems(0, 1) & LifeStageCalculator.CycleStems(0, 2) & vbCrLf
                BaziChart.SecondLineText = BaziChart.SecondLineText & "　　　　 " &
                    LifeStageCalculator.CycleBranches(7, 0) & LifeStageCalculator.CycleBranches(7, 1) & LifeStageCalculator.CycleBranches(7, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(6, 0) & LifeStageCalculator.CycleBranches(6, 1) & LifeStageCalculator.CycleBranches(6, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(5, 0) & LifeStageCalculator.CycleBranches(5, 1) & LifeStageCalculator.CycleBranches(5, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(4, 0) & LifeStageCalculator.CycleBranches(4, 1) & LifeStageCalculator.CycleBranches(4, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(3, 0) & LifeStageCalculator.CycleBranches(3, 1) & LifeStageCalculator.CycleBranches(3, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(2, 0) & LifeStageCalculator.CycleBranches(2, 1) & LifeStageCalculator.CycleBranches(2, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(1, 0) & LifeStageCalculator.CycleBranches(1, 1) & LifeStageCalculator.CycleBranches(1, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(0, 0) & LifeStageCalculator.CycleBranches(0, 1) & LifeStageCalculator.CycleBranches(0, 2) & vbCrLf
                ' Ages fall from FirstLuckAge + 70 to FirstLuckAge. This layout has no separate
                ' padding for a one-digit first age.
                BaziChart.SecondLineText = BaziChart.SecondLineText & "　　　　　 " & (BaziChart.FirstLuckAge + 70) & "　　　 " & (BaziChart.FirstLuckAge + 60) & "　　　 " & (BaziChart.FirstLuckAge + 50) & "　　　 " & (BaziChart.FirstLuckAge + 40) & "　　　 " & (BaziChart.FirstLuckAge + 30) & "　　　 " & (BaziChart.FirstLuckAge + 20) & "　　　 " & (BaziChart.FirstLuckAge + 10) & "　　　 " & BaziChart.FirstLuckAge & vbCrLf
                BaziChart.SecondLineText = BaziChart.SecondLineText & "　　　　　 " & (BaziChart.LuckStartYear + 70) & "　　 " & (BaziChart.LuckStartYear + 60) & "　　 " & (BaziChart.LuckStartYear + 50) & "　　 " & (BaziChart.LuckStartYear + 40) & "　　 " & (BaziChart.LuckStartYear + 30) & "　　 " & (BaziChart.LuckStartYear + 20) & "　　 " & (BaziChart.LuckStartYear + 10) & "　 　" & BaziChart.LuckStartYear & vbCrLf

                BaziChart.SecondLineText = BaziChart.SecondLineText & "运支旺衰：" & " " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(7), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(6), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(5), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(4), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(3), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(2), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(1), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(0), 2, 1)) & vbCrLf
                If BaziChart.ShowFanyinFuyinTable Then
                    BaziChart.BuildLuckConflicts()
                    BaziChart.SecondLineText = BaziChart.SecondLineText & "反吟：　　 " & BaziChart.GridTableB(1, 8) & "　　 " & BaziChart.GridTableB(1, 7) & "　　 " & BaziChart.GridTableB(1, 6) & "　　 " & BaziChart.GridTableB(1, 5) & "　　 " & BaziChart.GridTableB(1, 4) & "　　 " & BaziChart.GridTableB(1, 3) & "　　 " & BaziChart.GridTableB(1, 2) & "　　 " & BaziChart.GridTableB(1, 1) & vbCrLf &
                        "　　　　　 " & BaziChart.GridTableB(2, 8) & "　　 " & BaziChart.GridTableB(2, 7) & "　　 " & BaziChart.GridTableB(2, 6) & "　　 " & BaziChart.GridTableB(2, 5) & "　　 " & BaziChart.GridTableB(2, 4) & "　　 " & BaziChart.GridTableB(2, 3) & "　　 " & BaziChart.GridTableB(2, 2) & "　　 " & BaziChart.GridTableB(2, 1) & vbCrLf &
                        "伏吟：　　 " & BaziChart.LuckPillars(7) & "　　 " & BaziChart.LuckPillars(6) & "　　 " & BaziChart.LuckPillars(5) & "　　 " & BaziChart.LuckPillars(4) & "　　 " & BaziChart.LuckPillars(3) & "　　 " & BaziChart.LuckPillars(2) & "　　 " & BaziChart.LuckPillars(1) & "　　 " & BaziChart.LuckPillars(0) & vbCrLf
                Else
                    BaziChart.SecondLineText = BaziChart.SecondLineText
                End If
                ' Called again inside this layout, so the tables are prepared however many layouts
                ' are selected.
                Tables.InitializeTables()
                ' Entries print with the first index running from 9 down to 1, mirroring the left
                ' layout.
                BaziChart.SecondLineText = BaziChart.SecondLineText &
                    "　　　　　 " & Tables.DisplayNames(9, 1) & Tables.CodeValues(9, 1) & " " & Tables.DisplayNames(8, 1) & Tables.CodeValues(8, 1) & " " & Tables.DisplayNames(7, 1) & Tables.CodeValues(7, 1) & " " & Tables.DisplayNames(6, 1) & Tables.CodeValues(6, 1) & " " & Tables.DisplayNames(5, 1) & Tables.CodeValues(5, 1) & " " & Tables.DisplayNames(4, 1) & Tables.CodeValues(4, 1) & " " & Tables.DisplayNames(3, 1) & Tables.CodeValues(3, 1) & " " & Tables.DisplayNames(2, 1) & Tables.CodeValues(2, 1) & " " & Tables.DisplayNames(1, 1) & Tables.CodeValues(1, 1) & vbCrLf &
                    "　　　　　 " & Tables.DisplayNames(9, 2) & Tables.CodeValues(9, 2) & " " & Tables.DisplayNames(8, 2) & Tables.CodeValues(8, 2) & " " & Tables.DisplayNames(7, 2) & Tables.CodeValues(7, 2) & " " & Tables.DisplayNames(6, 2) & Tables.CodeValues(6, 2) & " " & Tables.DisplayNames(5, 2) & Tables.CodeValues(5, 2) & " " & Tables.DisplayNames(4, 2) & Tables.CodeValues(4, 2) & " " & Tables.DisplayNames(3, 2) & Tables.CodeValues(3, 2) & " " & Tables.DisplayNames(2, 2) & Tables.CodeValues(2, 2) & " " & Tables.DisplayNames(1, 2) & Tables.CodeValues(1, 2) & vbCrLf &
                    "　　　　　 " & Tables.DisplayNames(9, 3) & Tables.CodeValues(9, 3) & " " & Tables.DisplayNames(8, 3) & Tables.CodeValues(8, 3) & " " & Tables.DisplayNames(7, 3) & Tables.CodeValues(7, 3) & " " & Tables.DisplayNames(6, 3) & Tables.CodeValues(6, 3) & " " & Tables.DisplayNames(5, 3) & Tables.CodeValues(5, 3) & " " & Tables.DisplayNames(4, 3) & Tables.CodeValues(4, 3) & " " & Tables.DisplayNames(3, 3) & Tables.CodeValues(3, 3) & " " & Tables.DisplayNames(2, 3) & Tables.CodeValues(2, 3) & " " & Tables.DisplayNames(1, 3) & Tables.CodeValues(1, 3) & vbCrLf &
                    "　　　　　 " & Tables.DisplayNames(9, 4) & Tables.CodeValues(9, 4) & " " & Tables.DisplayNames(8, 4) & Tables.CodeValues(8, 4) & " " & Tables.DisplayNames(7, 4) & Tables.CodeValues(7, 4) & " " & Tables.DisplayNames(6, 4) & Tables.CodeValues(6, 4) & " " & Tables.DisplayNames(5, 4) & Tables.CodeValues(5, 4) & " " & Tables.DisplayNames(4, 4) & Tables.CodeValues(4, 4) & " " & Tables.DisplayNames(3, 4) & Tables.CodeValues(3, 4) & " " & Tables.DisplayNames(2, 4) & Tables.CodeValues(2, 4) & " " & Tables.DisplayNames(1, 4) & Tables.CodeValues(1, 4) & vbCrLf &
                    "　　　　　 " & Tables.DisplayNames(9, 5) & Tables.CodeValues(9, 5) & " " & Tables.DisplayNames(8, 5) & Tables.CodeValues(8, 5) & " " & Tables.DisplayNames(7, 5) & Tables.CodeValues(7, 5) & " " & Tables.DisplayNames(6, 5) & Tables.CodeValues(6, 5) & " " & Tables.DisplayNames(5, 5) & Tables.CodeValues(5, 5) & " " & Tables.DisplayNames(4, 5) & Tables.CodeValues(4, 5) & " " & Tables.DisplayNames(3, 5) & Tables.CodeValues(3, 5) & " " & Tables.DisplayNames(2, 5) & Tables.CodeValues(2, 5) & " " & Tables.DisplayNames(1, 5) & Tables.CodeValues(1, 5) & vbCrLf &
                    "　　　　　 " & Tables.DisplayNames(9, 6) & Tables.CodeValues(9, 6) & " " & Tables.DisplayNames(8, 6) & Tables.CodeValues(8, 6) & " " & Tables.DisplayNames(7, 6) & Tables.CodeValues(7, 6) & " " & Tables.DisplayNames(6, 6) & Tables.CodeValues(6, 6) & " " & Tables.DisplayNames(5, 6) & Tables.CodeValues(5, 6) & " " & Tables.DisplayNames(4, 6) & Tables.CodeValues(4, 6) & " " & Tables.DisplayNames(3, 6) & Tables.CodeValues(3, 6) & " " & Tables.DisplayNames(2, 6) & Tables.CodeValues(2, 6) & " " & Tables.DisplayNames(1, 6) & Tables.CodeValues(1, 6) & vbCrLf &
                    "　　　　　 " & Tables.DisplayNames(9, 7) & Tables.CodeValues(9, 7) & " " & Tables.DisplayNames(8, 7) & Tables.CodeValues(8, 7) & " " & Tables.DisplayNames(7, 7) & Tables.CodeValues(7, 7) & " " & Tables.DisplayNames(6, 7) & Tables.CodeValues(6, 7) & " " & Tables.DisplayNames(5, 7) & Tables.CodeValues(5, 7) & " " & Tables.DisplayNames(4, 7) & Tables.CodeValues(4, 7) & " " & Tables.DisplayNames(3, 7) & Tables.CodeValues(3, 7) & " " & Tables.DisplayNames(2, 7) & Tables.CodeValues(2, 7) & " " & Tables.DisplayNames(1, 7) & Tables.CodeValues(1, 7) & vbCrLf &
                    "　　　　　 " & Tables.DisplayNames(9, 8) & Tables.CodeValues(9, 8) & " " & Tables.DisplayNames(8, 8) & Tables.CodeValues(8, 8) & " " & Tables.DisplayNames(7, 8) & Tables.CodeValues(7, 8) & " " & Tables.DisplayNames(6, 8) & Tables.CodeValues(6, 8) & " " & Tables.DisplayNames(5, 8) & Tables.CodeValues(5, 8) & " " & Tables.DisplayNames(4, 8) & Tables.CodeValues(4, 8) & " " & Tables.DisplayNames(3, 8) & Tables.CodeValues(3, 8) & " " & Tables.DisplayNames(2, 8) & Tables.CodeValues(2, 8) & " " & Tables.DisplayNames(1, 8) & Tables.CodeValues(1, 8) & vbCrLf &
                    "　　　　　 " & Tables.DisplayNames(9, 9) & Tables.CodeValues(9, 9) & " " & Tables.DisplayNames(8, 9) & Tables.CodeValues(8, 9) & " " & Tables.DisplayNames(7, 9) & Tables.CodeValues(7, 9) & " " & Tables.DisplayNames(6, 9) & Tables.CodeValues(6, 9) & " " & Tables.DisplayNames(5, 9) & Tables.CodeValues(5, 9) & " " & Tables.DisplayNames(4, 9) & Tables.CodeValues(4, 9) & " " & Tables.DisplayNames(3, 9) & Tables.CodeValues(3, 9) & " " & Tables.DisplayNames(2, 9) & Tables.CodeValues(2, 9) & " " & Tables.DisplayNames(1, 9) & Tables.CodeValues(1, 9) & vbCrLf &
                    "　　　　　 " & Tables.DisplayNames(9, 10) & Tables.CodeValues(9, 10) & " " & Tables.DisplayNames(8, 10) & Tables.CodeValues(8, 10) & " " & Tables.DisplayNames(7, 10) & Tables.CodeValues(7, 10) & " " & Tables.DisplayNames(6, 10) & Tables.CodeValues(6, 10) & " " & Tables.DisplayNames(5, 10) & Tables.CodeValues(5, 10) & " " & Tables.DisplayNames(4, 10) & Tables.CodeValues(4, 10) & " " & Tables.DisplayNames(3, 10) & Tables.CodeValues(3, 10) & " " & Tables.DisplayNames(2, 10) & Tables.CodeValues(2, 10) & " " & Tables.DisplayNames(1, 10) & Tables.CodeValues(1, 10) & vbCrLf
                BaziChart.WarningText = _headerText & BaziChart.SecondLineText & vbCrLf
            End If
            ' The horizontal layout keeps the year-to-hour order from left to right. It prints
            ' each natal pillar and each luck pillar as a joined two-character pair on one row,
            ' without the Mid$ split.
            If BaziChart.UseHorizontalLayout Then
                BaziChart.ThirdLineText = ""
                BaziChart.ThirdLineText = "　　　　" & BaziChart.ToChineseYearDigits(BaziChart.LunarBirthYear) & "年　　" & leapMark & BaziChart.ChineseMonthNames(BaziChart.LunarBirthMonth)
                If BaziChart.LunarBirthMonth <= 10 Then
                    BaziChart.ThirdLineText = BaziChart.ThirdLineText & "月　　　　"
                Else
                    BaziChart.ThirdLineText = BaziChart.ThirdLineText & "月　　　"
                End If
                BaziChart.ThirdLineText = BaziChart.ThirdLineText & BaziChart.ChineseDayNames(BaziChart.LunarBirthDay) & "日　　　" & BaziChart.PillarNames(8) & "时" & vbCrLf & vbCrLf
                BaziChart.ThirdLineText = BaziChart.ThirdLineText & "　　　　　　" & LifeStageCalculator.ColumnLabels(0) & "　　　　　" & LifeStageCalculator.ColumnLabels(1) & "　　　　　日　　　　　" & LifeStageCalculator.ColumnLabels(2) & vbCrLf
                ' Natal pairs are stem and branch joined (1-2, 3-4, 5-6, 7-8), followed by the day
                ' pillar's XunKong in brackets.
                BaziChart.ThirdLineText = BaziChart.ThirdLineText & "八字：　　　" & BaziChart.PillarNames(1) & BaziChart.PillarNames(2) & "　　　　" & BaziChart.PillarNames(3) & BaziChart.PillarNames(4) & "　　　　" & BaziChart.PillarNames(5) & BaziChart.PillarNames(6) & "　　　　" & BaziChart.PillarNames(7) & BaziChart.PillarNames(8) & "　　[" & StarRules.GetXunKong(BaziChart.PillarNames(5) & BaziChart.PillarNames(6)) & "空]" & vbCrLf
                BaziChart.ThirdLineText = BaziChart.ThirdLineText & "　　　　　　" &
                    LifeStageCalculator.PillarBranches(0, 0) & LifeStageCalculator.PillarBranches(0, 1) & LifeStageCalculator.PillarBranches(0, 2) & "　　　" &
                    LifeStageCalculator.PillarBranches(1, 0) & LifeStageCalculator.PillarBranches(1, 1) & LifeStageCalculator.PillarBranches(1, 2) & "　　　" &
                    LifeStageCalculator.PillarBranches(2, 0) & LifeStageCalculator.PillarBranches(2, 1) & LifeStageCalculator.PillarBranches(2, 2) & "　　　" &
                    LifeStageCalculator.PillarBranches(3, 0) & LifeStageCalculator.PillarBranches(3, 1) & LifeStageCalculator.PillarBranches(3, 2) & vbCrLf
                BaziChart.ThirdLineText = BaziChart.ThirdLineText & "　　　　　　" &
                    LifeStageCalculator.PillarStems(0, 0) & LifeStageCalculator.PillarStems(0, 1) & LifeStageCalculator.PillarStems(0, 2) & "　　　" &
                    LifeStageCalculator.PillarStems(1, 0) & LifeStageCalculator.PillarStems(1, 1) & LifeStageCalculator.PillarStems(1, 2) & "　　　" &
                    LifeStageCalculator.PillarStems(2, 0) & LifeStageCalculator.PillarStems(2, 1) & LifeStageCalculator.PillarStems(2, 2) & "　　　" &
                    LifeStageCalculator.PillarStems(3, 0) & LifeStageCalculator.PillarStems(3, 1) & LifeStageCalculator.PillarStems(3, 2) & vbCrLf
                BaziChart.ThirdLineText = BaziChart.ThirdLineText & "四支旺衰：　　" & LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) & "　　　　　" & LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) & "　　　　　" & LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) & "　　　　　" & LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) & vbCrLf
                If BaziChart.ShowFanyinFuyinTable Then
                    BaziChart.BuildPillarConflicts()
                    BaziChart.ThirdLineText = BaziChart.ThirdLineText & "反吟：　　　" & BaziChart.GridTableA(1, 1) & "　　　　" & BaziChart.GridTableA(1, 2) & "　　　　" & BaziChart.GridTableA(1, 3) & "　　　　" & BaziChart.GridTableA(1, 4) & vbCrLf &
                        "　　　　　　" & BaziChart.GridTableA(2, 1) & "　　　　" & BaziChart.GridTableA(2, 2) & "　　　　" & BaziChart.GridTableA(2, 3) & "　　　　" & BaziChart.GridTableA(2, 4) & vbCrLf &
                        "伏吟：　　　" & FourPillarsChart.PillarGanZhi(1) & "　　　　" & FourPillarsChart.PillarGanZhi(2) & "　　　　" & FourPillarsChart.PillarGanZhi(3) & "　　　　" & FourPillarsChart.PillarGanZhi(4) & vbCrLf & vbCrLf
                Else
                    BaziChart.ThirdLineText = BaziChart.ThirdLineText & vbCrLf
                End If
                BaziChart.ThirdLineText = BaziChart.ThirdLineText & BaziChart.ElementText & vbCrLf & vbCrLf
                BaziChart.ThirdLineText = BaziChart.ThirdLineText & "命主从" & BaziChart.YearsToLuckStart & "岁" & BaziChart.MonthsToLuckStart & "月" & BaziChart.DaysToLuckStart & "天开始行大运，于每一交运年的" & BaziChart.ChineseMonthNames(BaziChart.LuckChangeMonth) & "月" & BaziChart.ChineseDayNames(BaziChart.LuckChangeDay) & "日交运。" & vbCrLf & vbCrLf
                BaziChart.ThirdLineText = BaziChart.ThirdLineText & "　　　　　 " & LifeStageCalculator.CycleStemMarks(0) & "　　　 " & LifeStageCalculator.CycleStemMarks(1) & "　　　 " & LifeStageCalculator.CycleStemMarks(2) & "　　　 " & LifeStageCalculator.CycleStemMarks(3) & "　　　 " & LifeStageCalculator.CycleStemMarks(4) & "　　　 " & LifeStageCalculator.CycleStemMarks(5) & "　　　 " & LifeStageCalculator.CycleStemMarks(6) & "　　　 " & LifeStageCalculator.CycleStemMarks(7) & vbCrLf
                ' LuckPillars entries are printed whole here, two characters each, in index order
                ' 0 to 7.
                BaziChart.ThirdLineText = BaziChart.ThirdLineText & "大运：　　 " & BaziChart.LuckPillars(0) & "　　 " & BaziChart.LuckPillars(1) & "　　 " & BaziChart.LuckPillars(2) & "　　 " & BaziChart.LuckPillars(3) & "　　 " & BaziChart.LuckPillars(4) & "　　 " & BaziChart.LuckPillars(5) & "　　 " & BaziChart.LuckPillars(6) & "　　 " & BaziChart.LuckPillars(7) & vbCrLf
                BaziChart.ThirdLineText = BaziChart.ThirdLineText & "　　　　　 " &
                    LifeStageCalculator.CycleStems(0, 0) & LifeStageCalculator.CycleStems(0, 1) & LifeStageCalculator.CycleStems(0, 2) & "　 " &
                    LifeStageCalculator.CycleStems(1, 0) & LifeStageCalculator.CycleStems(1, 1) & LifeStageCalculator.CycleStems(1, 2) & "　 " &
                    LifeStageCalculator.CycleStems(2, 0) & LifeStageCalculator.CycleStems(2, 1) & LifeStageCalculator.CycleStems(2, 2) & "　 " &
                    LifeStageCalculator.CycleStems(3, 0) & LifeStageCalculator.CycleStems(3, 1) & LifeStageCalculator.CycleStems(3, 2) & "　 " &
                    LifeStageCalculator.CycleStems(4, 0) & LifeStageCalculator.CycleStems(4, 1) & LifeStageCalculator.CycleStems(4, 2) & "　 " &
                    LifeStageCalculator.CycleStems(5, 0) & LifeStageCalculator.CycleStems(5, 1) & LifeStageCalculator.CycleStems(5, 2) & "　 " &
                    LifeStageCalculator.CycleStems(6, 0) & LifeStageCalculator.CycleStems(6, 1) & LifeStageCalculator.CycleStems(6, 2) & "　 " &
                    LifeStageCalculator.CycleStems(7, 0) & LifeStageCalculator.CycleStems(7, 1) & LifeStageCalculator.CycleStems(7, 2) & vbCrLf
                BaziChart.ThirdLineText = BaziChart.ThirdLineText & "　　　　　 " &
                    LifeStageCalculator.CycleBranches(0, 0) & LifeStageCalculator.CycleBranches(0, 1) & LifeStageCalculator.CycleBranches(0, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(1, 0) & LifeStageCalculator.CycleBranches(1, 1) & LifeStageCalculator.CycleBranches(1, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(2, 0) & LifeStageCalculator.CycleBranches(2, 1) & LifeStageCalculator.CycleBranches(2, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(3, 0) & LifeStageCalculator.CycleBranches(3, 1) & LifeStageCalculator.CycleBranches(3, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(4, 0) & LifeStageCalculator.CycleBranches(4, 1) & LifeStageCalculator.CycleBranches(4, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(5, 0) & LifeStageCalculator.CycleBranches(5, 1) & LifeStageCalculator.CycleBranches(5, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(6, 0) & LifeStageCalculator.CycleBranches(6, 1) & LifeStageCalculator.CycleBranches(6, 2) & "　 " &
                    LifeStageCalculator.CycleBranches(7, 0) & LifeStageCalculator.CycleBranches(7, 1) & LifeStageCalculator.CycleBranches(7, 2) & vbCrLf

                If BaziChart.FirstLuckAge < 10 Then
                    BaziChart.ThirdLineText = BaziChart.ThirdLineText & "　　　　　 " & BaziChart.FirstLuckAge & "　　　　"
                Else
                    BaziChart.ThirdLineText = BaziChart.ThirdLineText & "　　　　　 " & BaziChart.FirstLuckAge & "　　　 "
                End If
                BaziChart.ThirdLineText = BaziChart.ThirdLineText & (BaziChart.FirstLuckAge + 10) & "　　　 " & (BaziChart.FirstLuckAge + 20) & "　　　 " & (BaziChart.FirstLuckAge + 30) & "　　　 " & (BaziChart.FirstLuckAge + 40) & "　　　 " & (BaziChart.FirstLuckAge + 50) & "　　　 " & (BaziChart.FirstLuckAge + 60) & "　　　 " & (BaziChart.FirstLuckAge + 70) & vbCrLf
                BaziChart.ThirdLineText = BaziChart.ThirdLineText & "　　　　　 " & BaziChart.LuckStartYear & "　　 " & (BaziChart.LuckStartYear + 10) & "　　 " & (BaziChart.LuckStartYear + 20) & "　　 " & (BaziChart.LuckStartYear + 30) & "　　 " & (BaziChart.LuckStartYear + 40) & "　　 " & (BaziChart.LuckStartYear + 50) & "　　 " & (BaziChart.LuckStartYear + 60) & "　 　" & (BaziChart.LuckStartYear + 70) & vbCrLf
                BaziChart.ThirdLineText = BaziChart.ThirdLineText & "运支旺衰：" & " " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(0), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(1), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(2), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(3), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(4), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(5), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(6), 2, 1)) & "　　　 " &
                    LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), Mid$(BaziChart.LuckPillars(7), 2, 1)) & vbCrLf

                If BaziChart.ShowFanyinFuyinTable Then
                    BaziChart.BuildLuckConflicts()
                    BaziChart.ThirdLineText = BaziChart.ThirdLineText & "反吟：　　 " & BaziChart.GridTableB(1, 1) & "　　 " & BaziChart.GridTableB(1, 2) & "　　 " & BaziChart.GridTableB(1, 3) & "　　 " & BaziChart.GridTableB(1, 4) & "　　 " & BaziChart.GridTableB(1, 5) & "　　 " & BaziChart.GridTableB(1, 6) & "　　 " & BaziChart.GridTableB(1, 7) & "　　 " & BaziChart.GridTableB(1, 8) & vbCrLf &
                        "　　　　　 " & BaziChart.GridTableB(2, 1) & "　　 " & BaziChart.GridTableB(2, 2) & "　　 " & BaziChart.GridTableB(2, 3) & "　　 " & BaziChart.GridTableB(2, 4) & "　　 " & BaziChart.GridTableB(2, 5) & "　　 " & BaziChart.GridTableB(2, 6) & "　　 " & BaziChart.GridTableB(2, 7) & "　　 " & BaziChart.GridTableB(2, 8) & vbCrLf &
                        "伏吟：　　 " & BaziChart.LuckPillars(0) & "　　 " & BaziChart.LuckPillars(1) & "　　 " & BaziChart.LuckPillars(2) & "　　 " & BaziChart.LuckPillars(3) & "　　 " & BaziChart.LuckPillars(4) & "　　 " & BaziChart.LuckPillars(5) & "　　 " & BaziChart.LuckPillars(6) & "　　 " & BaziChart.LuckPillars(7) & vbCrLf
                Else
                    BaziChart.ThirdLineText = BaziChart.ThirdLineText
                End If
                Tables.InitializeTables()
                BaziChart.ThirdLineText = BaziChart.ThirdLineText &
                    "　" & Tables.DisplayNames(1, 1) & Tables.CodeValues(1, 1) & " " & Tables.DisplayNames(2, 1) & Tables.CodeValues(2, 1) & " " & Tables.DisplayNames(3, 1) & Tables.CodeValues(3, 1) & " " & Tables.DisplayNames(4, 1) & Tables.CodeValues(4, 1) & " " & Tables.DisplayNames(5, 1) & Tables.CodeValues(5, 1) & " " & Tables.DisplayNames(6, 1) & Tables.CodeValues(6, 1) & " " & Tables.DisplayNames(7, 1) & Tables.CodeValues(7, 1) & " " & Tables.DisplayNames(8, 1) & Tables.CodeValues(8, 1) & " " & Tables.DisplayNames(9, 1) & Tables.CodeValues(9, 1) & vbCrLf &
                    "　" & Tables.DisplayNames(1, 2) & Tables.CodeValues(1, 2) & " " & Tables.DisplayNames(2, 2) & Tables.CodeValues(2, 2) & " " & Tables.DisplayNames(3, 2) & Tables.CodeValues(3, 2) & " " & Tables.DisplayNames(4, 2) & Tables.CodeValues(4, 2) & " " & Tables.DisplayNames(5, 2) & Tables.CodeValues(5, 2) & " " & Tables.DisplayNames(6, 2) & Tables.CodeValues(6, 2) & " " & Tables.DisplayNames(7, 2) & Tables.CodeValues(7, 2) & " " & Tables.DisplayNames(8, 2) & Tables.CodeValues(8, 2) & " " & Tables.DisplayNames(9, 2) & Tables.CodeValues(9, 2) & vbCrLf &
                    "　" & Tables.DisplayNames(1, 3) & Tables.CodeValues(1, 3) & " " & Tables.DisplayNames(2, 3) & Tables.CodeValues(2, 3) & " " & Tables.DisplayNames(3, 3) & Tables.CodeValues(3, 3) & " " & Tables.DisplayNames(4, 3) & Tables.CodeValues(4, 3) & " " & Tables.DisplayNames(5, 3) & Tables.CodeValues(5, 3) & " " & Tables.DisplayNames(6, 3) & Tables.CodeValues(6, 3) & " " & Tables.DisplayNames(7, 3) & Tables.CodeValues(7, 3) & " " & Tables.DisplayNames(8, 3) & Tables.CodeValues(8, 3) & " " & Tables.DisplayNames(9, 3) & Tables.CodeValues(9, 3) & vbCrLf &
                    "　" & Tables.DisplayNames(1, 4) & Tables.CodeValues(1, 4) & " " & Tables.DisplayNames(2, 4) & Tables.CodeValues(2, 4) & " " & Tables.DisplayNames(3, 4) & Tables.CodeValues(3, 4) & " " & Tables.DisplayNames(4, 4) & Tables.CodeValues(4, 4) & " " & Tables.DisplayNames(5, 4) & Tables.CodeValues(5, 4) & " " & Tables.DisplayNames(6, 4) & Tables.CodeValues(6, 4) & " " & Tables.DisplayNames(7, 4) & Tables.CodeValues(7, 4) & " " & Tables.DisplayNames(8, 4) & Tables.CodeValues(8, 4) & " " & Tables.DisplayNames(9, 4) & Tables.CodeValues(9, 4) & vbCrLf &
                    "　" & Tables.DisplayNames(1, 5) & Tables.CodeValues(1, 5) & " " & Tables.DisplayNames(2, 5) & Tables.CodeValues(2, 5) & " " & Tables.DisplayNames(3, 5) & Tables.CodeValues(3, 5) & " " & Tables.DisplayNames(4, 5) & Tables.CodeValues(4, 5) & " " & Tables.DisplayNames(5, 5) & Tables.CodeValues(5, 5) & " " & Tables.DisplayNames(6, 5) & Tables.CodeValues(6, 5) & " " & Tables.DisplayNames(7, 5) & Tables.CodeValues(7, 5) & " " & Tables.DisplayNames(8, 5) & Tables.CodeValues(8, 5) & " " & Tables.DisplayNames(9, 5) & Tables.CodeValues(9, 5) & vbCrLf &
                    "　" & Tables.DisplayNames(1, 6) & Tables.CodeValues(1, 6) & " " & Tables.DisplayNames(2, 6) & Tables.CodeValues(2, 6) & " " & Tables.DisplayNames(3, 6) & Tables.CodeValues(3, 6) & " " & Tables.DisplayNames(4, 6) & Tables.CodeValues(4, 6) & " " & Tables.DisplayNames(5, 6) & Tables.CodeValues(5, 6) & " " & Tables.DisplayNames(6, 6) & Tables.CodeValues(6, 6) & " " & Tables.DisplayNames(7, 6) & Tables.CodeValues(7, 6) & " " & Tables.DisplayNames(8, 6) & Tables.CodeValues(8, 6) & " " & Tables.DisplayNames(9, 6) & Tables.CodeValues(9, 6) & vbCrLf &
                    "　" & Tables.DisplayNames(1, 7) & Tables.CodeValues(1, 7) & " " & Tables.DisplayNames(2, 7) & Tables.CodeValues(2, 7) & " " & Tables.DisplayNames(3, 7) & Tables.CodeValues(3, 7) & " " & Tables.DisplayNames(4, 7) & Tables.CodeValues(4, 7) & " " & Tables.DisplayNames(5, 7) & Tables.CodeValues(5, 7) & " " & Tables.DisplayNames(6, 7) & Tables.CodeValues(6, 7) & " " & Tables.DisplayNames(7, 7) & Tables.CodeValues(7, 7) & " " & Tables.DisplayNames(8, 7) & Tables.CodeValues(8, 7) & " " & Tables.DisplayNames(9, 7) & Tables.CodeValues(9, 7) & vbCrLf &
                    "　" & Tables.DisplayNames(1, 8) & Tables.CodeValues(1, 8) & " " & Tables.DisplayNames(2, 8) & Tables.CodeValues(2, 8) & " " & Tables.DisplayNames(3, 8) & Tables.CodeValues(3, 8) & " " & Tables.DisplayNames(4, 8) & Tables.CodeValues(4, 8) & " " & Tables.DisplayNames(5, 8) & Tables.CodeValues(5, 8) & " " & Tables.DisplayNames(6, 8) & Tables.CodeValues(6, 8) & " " & Tables.DisplayNames(7, 8) & Tables.CodeValues(7, 8) & " " & Tables.DisplayNames(8, 8) & Tables.CodeValues(8, 8) & " " & Tables.DisplayNames(9, 8) & Tables.CodeValues(9, 8) & vbCrLf &
                    "　" & Tables.DisplayNames(1, 9) & Tables.CodeValues(1, 9) & " " & Tables.DisplayNames(2, 9) & Tables.CodeValues(2, 9) & " " & Tables.DisplayNames(3, 9) & Tables.CodeValues(3, 9) & " " & Tables.DisplayNames(4, 9) & Tables.CodeValues(4, 9) & " " & Tables.DisplayNames(5, 9) & Tables.CodeValues(5, 9) & " " & Tables.DisplayNames(6, 9) & Tables.CodeValues(6, 9) & " " & Tables.DisplayNames(7, 9) & Tables.CodeValues(7, 9) & " " & Tables.DisplayNames(8, 9) & Tables.CodeValues(8, 9) & " " & Tables.DisplayNames(9, 9) & Tables.CodeValues(9, 9) & vbCrLf &
                    "　" & Tables.DisplayNames(1, 10) & Tables.CodeValues(1, 10) & " " & Tables.DisplayNames(2, 10) & Tables.CodeValues(2, 10) & " " & Tables.DisplayNames(3, 10) & Tables.CodeValues(3, 10) & " " & Tables.DisplayNames(4, 10) & Tables.CodeValues(4, 10) & " " & Tables.DisplayNames(5, 10) & Tables.CodeValues(5, 10) & " " & Tables.DisplayNames(6, 10) & Tables.CodeValues(6, 10) & " " & Tables.DisplayNames(7, 10) & Tables.CodeValues(7, 10) & " " & Tables.DisplayNames(8, 10) & Tables.CodeValues(8, 10) & " " & Tables.DisplayNames(9, 10) & Tables.CodeValues(9, 10) & vbCrLf

                BaziChart.WarningText = _headerText & BaziChart.ThirdLineText & vbCrLf
            End If
            ' The star summary is appended whether or not a layout stored any text. StarDetails
            ' follows it, in WarningText only.
            BaziChart.WarningText = BaziChart.WarningText & StarRules.StarSummary & vbCrLf & vbCrLf
            ' PengZuText takes the summary and StarNotes at this point, while WarningText receives
            ' StarNotes later, in the life-palace section.
            BaziChart.PengZuText = BaziChart.PengZuText & vbCrLf & StarRules.StarSummary & vbCrLf & vbCrLf & StarRules.StarNotes & vbCrLf
            BaziChart.WarningText = BaziChart.WarningText & StarRules.StarDetails & vbCrLf & vbCrLf
            ' One fixed birth moment, matched by true solar year, month, day and hour together
            ' with the exact text of the name box, adds a fixed verse. Every other entry skips it.
            If BaziChart.TrueSolarYear = 1907 And BaziChart.TrueSolarMonth = 12 And BaziChart.TrueSolarDay = 7 And BaziChart.TrueSolarHour = 7 And GetInputTextBox().Text = "林彪" Then
                BaziChart.WarningText = BaziChart.WarningText & "林中一只虎，背后三把刀；如若他当权，上下有一闹；居官宜当正，掌印不能偏！三六逢运转（18岁数），宏福齐卦边（64岁数）！" & vbCrLf & vbCrLf
            End If
            ' StemRowScores holds five counts in the printed order: index 0 metal, 1 wood, 2
            ' water, 3 fire and 4 earth.
            BaziChart.WarningText = BaziChart.WarningText & "八字五行个数（本气）  ：" & PillarRelations.StemRowScores(0) & "个金，" & PillarRelations.StemRowScores(1) & "个木，" & PillarRelations.StemRowScores(2) & "个水，" & PillarRelations.StemRowScores(3) & "个火，" & PillarRelations.StemRowScores(4) & "个土" & vbCrLf
            ' The second line adds BranchRowScores element by element: with StemRowScores(0) at 2
            ' and BranchRowScores(0) at 1, it reads 3 for metal.
            BaziChart.WarningText = BaziChart.WarningText & "八字五行个数（含余气）：" & (PillarRelations.StemRowScores(0) + PillarRelations.BranchRowScores(0)) & "个金，" & (PillarRelations.StemRowScores(1) + PillarRelations.BranchRowScores(1)) & "个木，" & (PillarRelations.StemRowScores(2) + PillarRelations.BranchRowScores(2)) & "个水，" & (PillarRelations.StemRowScores(3) + PillarRelations.BranchRowScores(3)) & "个火，" & (PillarRelations.StemRowScores(4) + PillarRelations.BranchRowScores(4)) & "个土" & vbCrLf

            ' The same two count lines are copied into PengZuText.
            BaziChart.PengZuText = BaziChart.PengZuText & vbCrLf & "八字五行个数（本气）  ：" & PillarRelations.StemRowScores(0) & "个金，" & PillarRelations.StemRowScores(1) & "个木，" & PillarRelations.StemRowScores(2) & "个水，" & PillarRelations.StemRowScores(3) & "个火，" & PillarRelations.StemRowScores(4) & "个土" & vbCrLf
            BaziChart.PengZuText = BaziChart.PengZuText & "八字五行个数（含余气）：" & (PillarRelations.StemRowScores(0) + PillarRelations.BranchRowScores(0)) & "个金，" & (PillarRelations.StemRowScores(1) + PillarRelations.BranchRowScores(1)) & "个木，" & (PillarRelations.StemRowScores(2) + PillarRelations.BranchRowScores(2)) & "个水，" & (PillarRelations.StemRowScores(3) + PillarRelations.BranchRowScores(3)) & "个火，" & (PillarRelations.StemRowScores(4) + PillarRelations.BranchRowScores(4)) & "个土" & vbCrLf

            ' _lineCount is 33 plus the character lengths of strengthText and the two labels. With
            ' a four-character strengthText, a six-character HourLabel and a ten-character
            ' MonthLabel, it is 53.
            _lineCount = 33 + Len(strengthText) + Len(BaZiPatternDeterminer.HourLabel) + Len(BaZiPatternDeterminer.MonthLabel)
            ' Nayin of each natal pillar, with stem and branch joined, in year-to-hour order.
            BaziChart.PengZuText = BaziChart.PengZuText & vbCrLf & "四柱纳音：  " & LifeStageCalculator.GetNayinElement(BaziChart.PillarNames(1) & BaziChart.PillarNames(2)) & "        " & LifeStageCalculator.GetNayinElement(BaziChart.PillarNames(3) & BaziChart.PillarNames(4)) & "       " & LifeStageCalculator.GetNayinElement(BaziChart.PillarNames(5) & BaziChart.PillarNames(6)) & "        " & LifeStageCalculator.GetNayinElement(BaziChart.PillarNames(7) & BaziChart.PillarNames(8)) & vbCrLf
            ' FetalPillars and LifePalacePillars are each read as a pair at indices 0 and 1. 年空
            ' and 日空 look up XunKong for the year pair (1 and 2) and the day pair (5 and 6).
            BaziChart.PengZuText = BaziChart.PengZuText & "胎元：" & BaziChart.FetalPillars(0) & BaziChart.FetalPillars(1) & "(" & LifeStageCalculator.GetNayinElement(BaziChart.FetalPillars(0) & BaziChart.FetalPillars(1)) & ")   命宫：" & BaziChart.LifePalacePillars(0) & BaziChart.LifePalacePillars(1) & "(" & LifeStageCalculator.GetNayinElement(BaziChart.LifePalacePillars(0) & BaziChart.LifePalacePillars(1)) & ")   年空：" & StarRules.GetXunKong(BaziChart.PillarNames(1) & BaziChart.PillarNames(2)) & "  日空：" & StarRules.GetXunKong(BaziChart.PillarNames(5) & BaziChart.PillarNames(6))
            ' GetFourGreatVoid is tested on PillarGanZhi(3), the pillar under the 日 column, and
            ' called a second time to print the result. An empty result prints 无.
            If Len(StarRules.GetFourGreatVoid(FourPillarsChart.PillarGanZhi(3))) <> 0 Then
                BaziChart.PengZuText = BaziChart.PengZuText & "  四大空亡：" & StarRules.GetFourGreatVoid(FourPillarsChart.PillarGanZhi(3)) & vbCrLf & vbCrLf
            Else
                BaziChart.PengZuText = BaziChart.PengZuText & "  四大空亡：无" & vbCrLf & vbCrLf
            End If
            ' GetCycleIndex turns each joined pair into the number printed for 胎元数 and 命宫数.
            BaziChart.PengZuText = BaziChart.PengZuText & "胎元数：" & BaziChart.GetCycleIndex(BaziChart.FetalPillars(0) & BaziChart.FetalPillars(1)) & "          命宫数：" & BaziChart.GetCycleIndex(BaziChart.LifePalacePillars(0) & BaziChart.LifePalacePillars(1)) & vbCrLf
            ' The mean of PillarWeights entries 1 to 5: weights 10, 20, 30, 40 and 50 give 30,
            ' which Format with ##.0 prints as 30.0. A value below 1, such as 0.4, prints as .4,
            ' because # drops the leading zero.
            Dim averageScore As Single = CSng((BaZiPatternDeterminer.PillarWeights(1) + BaZiPatternDeterminer.PillarWeights(2) + BaZiPatternDeterminer.PillarWeights(3) + BaZiPatternDeterminer.PillarWeights(4) + BaZiPatternDeterminer.PillarWeights(5)) / 5)
            ' HourLabel, strengthText and the five weights go into both reports with the same
            ' wording.
            BaziChart.WarningText = BaziChart.WarningText & vbCrLf & BaZiPatternDeterminer.HourLabel & "　" & strengthText & vbCrLf & "比劫：" & BaZiPatternDeterminer.PillarWeights(1) & "　印绶：" & BaZiPatternDeterminer.PillarWeights(2) & "　官杀：" & BaZiPatternDeterminer.PillarWeights(3) & "　才财：" & BaZiPatternDeterminer.PillarWeights(4) & "　食伤：" & BaZiPatternDeterminer.PillarWeights(5) & vbCrLf
            BaziChart.WarningText = BaziChart.WarningText & "五行平均分数是：" & Format(averageScore, "##.0") & "，大于平均数的五行为偏旺，小于平均数的五行为偏弱。" & vbCrLf & vbCrLf
            BaziChart.PengZuText = BaziChart.PengZuText & vbCrLf & BaZiPatternDeterminer.HourLabel & "　" & strengthText & vbCrLf & "比劫：" & BaZiPatternDeterminer.PillarWeights(1) & "　印绶：" & BaZiPatternDeterminer.PillarWeights(2) & "　官杀：" & BaZiPatternDeterminer.PillarWeights(3) & "　才财：" & BaZiPatternDeterminer.PillarWeights(4) & "　食伤：" & BaZiPatternDeterminer.PillarWeights(5) & vbCrLf
            BaziChart.PengZuText = BaziChart.PengZuText & "五行平均分数是：" & Format(averageScore, "##.0") & "，大于平均数的五行为偏旺，小于平均数的五行为偏弱。" & vbCrLf & vbCrLf
            ' BuildReport runs before CaptionText is read on the next line.
            BaziChart.BuildReport()
            BaziChart.WarningText = BaziChart.WarningText & BaziChart.CaptionText & vbCrLf & vbCrLf
            BaziChart.WarningText = BaziChart.WarningText & "看男女值年星辰属命：" & BaziChart.GetYearStarText() & vbCrLf
            ' BuildHiddenStemCounts fills HiddenStemSummary, which is read on the next line.
            BaziChart.BuildHiddenStemCounts()
            BaziChart.WarningText = BaziChart.WarningText & BaziChart.HiddenStemSummary & vbCrLf
            ' The partner pillar is looked up from the day stem and day branch.
            BaziChart.WarningText = BaziChart.WarningText & "胎息：" & BaziChart.GetStemBranchPartner(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) & vbCrLf
            BaziChart.WarningText = BaziChart.WarningText & "生年太岁：" & BaziChart.GetGeneralName(FourPillarsChart.PillarGanZhi(1)) & vbCrLf
            BaziChart.WarningText = BaziChart.WarningText & BaziChart.GetBirthTrigram() & vbCrLf
            BaziChart.WarningText = BaziChart.WarningText & BaziChart.GetHiddenStemDescription(BaziChart.PillarNames(4)) & vbCrLf

            ' DayNameText is printed only when it ends with 、, and that final separator is cut
            ' off: DayNameText A、B、 prints as A、B. Any other ending, an empty string included,
            ' adds nothing.
            If BaziChart.ShowChildHurdles = True Then
                BaziChart.BuildGateNames()
                If Strings.Right(BaziChart.DayNameText, 1) = "、" Then BaziChart.WarningText = BaziChart.WarningText & Mid(BaziChart.DayNameText, 1, Len(BaziChart.DayNameText) - 1) & vbCrLf
            End If
            BaziChart.WarningText = BaziChart.WarningText & "五行用事：" & BaziChart.GetElementInCharge() & vbCrLf
            ' MonthLabel and the commentary text are joined with no separator between them.
            BaziChart.WarningText = BaziChart.WarningText & vbCrLf & BaZiPatternDeterminer.MonthLabel & YiDayMonthCommentary.CommentaryText & vbCrLf & vbCrLf

            ' PengZuText gets MonthLabel followed by a fixed legend of twelve names numbered 1 to
            ' 12, while WarningText gets the commentary instead.
            BaziChart.PengZuText = BaziChart.PengZuText & BaZiPatternDeterminer.MonthLabel & "1、神后（子），2、大吉（丑），3、功曹（寅），4、太冲（卯），5、天罡（辰），" & vbCrLf & "6、太乙（巳），7、胜光（午），8、小吉（未），9、传送（申），10、从魁（酉），" & vbCrLf & "11、河魁（戌），12、登明（亥）" & vbCrLf & vbCrLf & vbCrLf

            ' BuildYinYangText fills TextI, which is used only in PengZuText.
            BaziChart.BuildYinYangText()
            BaziChart.PengZuText = BaziChart.PengZuText & BaziChart.TextI & vbCrLf & vbCrLf
            Dim holisticNumber As Short
            ' The sum of the cycle indices of PillarGanZhi(1) to (4), held in a Short and then
            ' clamped to 560..990. A sum of 400 becomes 560, 1000 becomes 990, and 700 stays 700.
            holisticNumber = BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) + BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(2)) + BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(3)) + BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(4))
            If holisticNumber < 560 Then
                holisticNumber = 560
            End If
            If holisticNumber > 990 Then
                holisticNumber = 990
            End If
            ' The extra parentheses pass holisticNumber by value, so the builder cannot change the
            ' number printed on the next two lines even if its parameter is ByRef.
            BaziChart.BuildHolisticNumberText((holisticNumber))
            BaziChart.PengZuText = BaziChart.PengZuText & "阴阳密码全息数：" & holisticNumber & "数：" & BaziChart.TextJ & vbCrLf & vbCrLf
            BaziChart.WarningText = BaziChart.WarningText & "阴阳密码全息数：" & holisticNumber & "数：" & BaziChart.TextJ & vbCrLf & vbCrLf
            ' PrepareScaleNumber runs before ComputeScaleNumber. ListIndexA is read after both,
            ' digit by digit, and ListTextA holds the text printed with it.
            BaziChart.PrepareScaleNumber()
            BaziChart.ComputeScaleNumber(BaziChart.ListIndexA)

            ' The first two characters of ListIndexA as text give the 两 and 钱 digits: ListIndexA
            ' 45 gives 4 and 5, each mapped through ChineseDigits. Both reads need at least two
            ' digits, and any digit past the second is not shown.
            Dim first_ As String = Mid$(CStr(BaziChart.ListIndexA), 1, 1)
            Dim str1_ As String = BaziChart.ChineseDigits(CShort(first_))

            Dim second_ As String = Mid$(CStr(BaziChart.ListIndexA), 2, 1)
            Dim str2_ As String = BaziChart.ChineseDigits(CShort(second_))

            ' When the second digit's name is 零, only the 两 part is printed, followed directly by
            ' ListTextA.
            If str2_ <> "零" Then
                BaziChart.PengZuText = BaziChart.PengZuText & "法秤数：" & str1_ & "两" & str2_ & "钱：" & BaziChart.ListTextA & vbCrLf & vbCrLf
                BaziChart.WarningText = BaziChart.WarningText & "法秤数：" & str1_ & "两" & str2_ & "钱：" & BaziChart.ListTextA & vbCrLf & vbCrLf
            Else
                BaziChart.PengZuText = BaziChart.PengZuText & "法秤数：" & str1_ & "两：" & BaziChart.ListTextA & vbCrLf & vbCrLf
                BaziChart.WarningText = BaziChart.WarningText & "法秤数：" & str1_ & "两：" & BaziChart.ListTextA & vbCrLf & vbCrLf
            End If

            ' TrueSolarDay is the day of the month, the same value shown in the header.
            BaziChart.WarningText = BaziChart.WarningText & "阳历生日论命：" & BaziChart.GetSolarBirthdayReading(BaziChart.TrueSolarDay) & vbCrLf & vbCrLf
            ' BuildChongText takes the day pillar pair. An empty ChongText adds nothing, not even
            ' the blank lines.
            BaziChart.BuildChongText(BaziChart.PillarNames(5) & BaziChart.PillarNames(6))
            If Len(BaziChart.ChongText) = 0 Then BaziChart.WarningText = BaziChart.WarningText Else BaziChart.WarningText = BaziChart.WarningText & BaziChart.ChongText & vbCrLf & vbCrLf

            ' ShaText is appended on every build, with two line breaks even when it is empty.
            BaziChart.BuildShaText(BaziChart.PillarNames(5) & BaziChart.PillarNames(6))
            BaziChart.WarningText = BaziChart.WarningText & BaziChart.ShaText & vbCrLf & vbCrLf
            ' The three special star texts use the day stem, the month branch PillarNames(4) and
            ' the hour branch PillarNames(8). They are joined with no separator, and one line
            ' break follows the last.
            BaziChart.WarningText = BaziChart.WarningText & SpecialStarReader.GetDayStarText(BaziChart.PillarNames(5))
            BaziChart.WarningText = BaziChart.WarningText & SpecialStarReader.GetMonthStarText(BaziChart.PillarNames(4))
            BaziChart.WarningText = BaziChart.WarningText & SpecialStarReader.GetHourStarText(BaziChart.PillarNames(8)) & vbCrLf
            ' Each remark helper is called twice, once for the length test and once for the text,
            ' and an empty result adds nothing.
            If Len(BaziChart.GetYearBranchRemark(BaziChart.PillarNames(5), BaziChart.PillarNames(2))) <> 0 Then
                BaziChart.WarningText = BaziChart.WarningText & BaziChart.GetYearBranchRemark(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) & vbCrLf & vbCrLf
            End If
            If Len(BaziChart.GetMonthBranchRemark(BaziChart.PillarNames(5), BaziChart.PillarNames(4))) <> 0 Then
                BaziChart.WarningText = BaziChart.WarningText & BaziChart.GetMonthBranchRemark(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) & vbCrLf & vbCrLf
            End If

            ' BuildExtraRemarks fills ListTextB, which is appended with no line break of its own.
            BaziChart.BuildExtraRemarks()
            BaziChart.WarningText = BaziChart.WarningText & BaziChart.ListTextB

            ' DayPillarReadings.Initialize runs before PendingText is read, and TextD comes first
            ' under the heading.
            DayPillarReadings.Initialize()
            BaziChart.WarningText = BaziChart.WarningText & "三命通会日时断：" & vbCrLf & BaziChart.TextD & vbCrLf & "    " & DayPillarReadings.PendingText & vbCrLf & vbCrLf & vbCrLf
            ' This nayin, fetal, life-palace and void block repeats in WarningText what PengZuText
            ' received earlier, in the same wording.
            BaziChart.WarningText = BaziChart.WarningText & "四柱纳音：  " & LifeStageCalculator.GetNayinElement(BaziChart.PillarNames(1) & BaziChart.PillarNames(2)) & "        " & LifeStageCalculator.GetNayinElement(BaziChart.PillarNames(3) & BaziChart.PillarNames(4)) & "       " & LifeStageCalculator.GetNayinElement(BaziChart.PillarNames(5) & BaziChart.PillarNames(6)) & "        " & LifeStageCalculator.GetNayinElement(BaziChart.PillarNames(7) & BaziChart.PillarNames(8)) & vbCrLf
            BaziChart.WarningText = BaziChart.WarningText & "胎元：" & BaziChart.FetalPillars(0) & BaziChart.FetalPillars(1) & "(" & LifeStageCalculator.GetNayinElement(BaziChart.FetalPillars(0) & BaziChart.FetalPillars(1)) & ")   命宫：" & BaziChart.LifePalacePillars(0) & BaziChart.LifePalacePillars(1) & "(" & LifeStageCalculator.GetNayinElement(BaziChart.LifePalacePillars(0) & BaziChart.LifePalacePillars(1)) & ")   年空：" & StarRules.GetXunKong(BaziChart.PillarNames(1) & BaziChart.PillarNames(2)) & "  日空：" & StarRules.GetXunKong(BaziChart.PillarNames(5) & BaziChart.PillarNames(6))
            If Len(StarRules.GetFourGreatVoid(FourPillarsChart.PillarGanZhi(3))) <> 0 Then
                BaziChart.WarningText = BaziChart.WarningText & "  四大空亡：" & StarRules.GetFourGreatVoid(FourPillarsChart.PillarGanZhi(3)) & vbCrLf & vbCrLf
            Else
                BaziChart.WarningText = BaziChart.WarningText & "  四大空亡：无" & vbCrLf & vbCrLf
            End If
            ' GetLifePalaceText is keyed by the second character of the life palace pair.
            BaziChart.WarningText = BaziChart.WarningText & "命宫：" & BaziChart.GetLifePalaceText(BaziChart.LifePalacePillars(1)) & vbCrLf & vbCrLf
            BaziChart.WarningText = BaziChart.WarningText & "空亡：老幼空亡岁运命，欲望虽高阻碍多，眼前金银万事空，命有吉神随空去，" & vbCrLf &
                "      命有凶杀灾减轻，五行细推空亡去，土木怕空空有失，金响火燃水自流。" & vbCrLf & vbCrLf
            ' FetalStars and PalaceStars are read here with no builder call of their own, so they
            ' hold whatever the star passes above left in them.
            BaziChart.WarningText = BaziChart.WarningText & "胎元神煞：" & StarRules.FetalStars & vbCrLf
            BaziChart.WarningText = BaziChart.WarningText & "命宫神煞：" & StarRules.PalaceStars & vbCrLf & vbCrLf
            BaziChart.WarningText = BaziChart.WarningText & StarRules.StarNotes & vbCrLf & vbCrLf
            ' BuildLuckCycleText fills TextH, which only PengZuText receives.
            BaziChart.BuildLuckCycleText()

            BaziChart.PengZuText = BaziChart.PengZuText & BaziChart.TextH
            ' BuildXunKongText fills XunKongText, which goes into both reports.
            BaziChart.BuildXunKongText()
            BaziChart.WarningText = BaziChart.WarningText & BaziChart.XunKongText & vbCrLf
            BaziChart.PengZuText = BaziChart.PengZuText & BaziChart.XunKongText
            BaziChart.WarningText = BaziChart.WarningText & "相害：流年大运相害命，做梦莫想好事情，息气宁人看天意，不是进出医院门，" & vbCrLf &
                "      就被请进法院厅，人不连人事连人，不赢官司亏道理，要赢官司花金银。" & vbCrLf & vbCrLf
            BaziChart.WarningText = BaziChart.WarningText & "相刑：君子不刑定不发，若居仕途多腾达；小人遇刑方为灾，不然也被官鞭笞。" & vbCrLf & vbCrLf
            ' LoadReferenceTables runs before NayinText and ElementNames are read.
            LoadReferenceTables()
            BaziChart.PengZuText = BaziChart.PengZuText & BaziChart.NayinText & vbCrLf & vbCrLf
            ' _documentTitle joins the four ElementNames entries. The paragraph that follows is
            ' printed only when the first entry is not empty.
            _documentTitle = BaziChart.ElementNames(0) & BaziChart.ElementNames(1) & BaziChart.ElementNames(2) & BaziChart.ElementNames(3)
            BaziChart.WarningText = BaziChart.WarningText & _documentTitle & vbCrLf
            If Len(BaziChart.ElementNames(0)) <> 0 Then
                BaziChart.WarningText = BaziChart.WarningText & "一些专家学者认为，'岁运并临'是一生的低潮期，是关键年份，大多数人或家" & vbCrLf &
                    "人会出现破财、灾、伤、失业等不顺之事，但部分命例也有喜事（比如某个头面" & vbCrLf &
                    "人物，家里出了丧事，送礼的人很多，反而发了财）。决策问题，务必当心！" & vbCrLf & vbCrLf
            End If

            ' All five ages are zeroed before ComputeHorseFallAges, so a slot it leaves unfilled
            ' stays 0 and is skipped below.
            StarRules.HorseFallAges(0) = 0
            StarRules.HorseFallAges(1) = 0
            StarRules.HorseFallAges(2) = 0
            StarRules.HorseFallAges(3) = 0
            StarRules.HorseFallAges(4) = 0
            StarRules.ComputeHorseFallAges()
            ' Each non-zero slot is appended, the first after the label and the rest after 、. With
            ' ages 18 and 30 in slots 0 and 1, the line reads the label, then 18、30.
            If StarRules.HorseFallAges(0) <> 0 Then BaziChart.WarningText = BaziChart.WarningText & "马倒禄斜虚岁年龄：" & StarRules.HorseFallAges(0)
            If StarRules.HorseFallAges(1) <> 0 Then BaziChart.WarningText = BaziChart.WarningText & "、" & StarRules.HorseFallAges(1)
            If StarRules.HorseFallAges(2) <> 0 Then BaziChart.WarningText = BaziChart.WarningText & "、" & StarRules.HorseFallAges(2)
            If StarRules.HorseFallAges(3) <> 0 Then BaziChart.WarningText = BaziChart.WarningText & "、" & StarRules.HorseFallAges(3)
            If StarRules.HorseFallAges(4) <> 0 Then BaziChart.WarningText = BaziChart.WarningText & "、" & StarRules.HorseFallAges(4)
            ' The line break is added even when no age was printed.
            BaziChart.WarningText = BaziChart.WarningText & vbCrLf
            ' FengShuiInfo.Initialize runs before any of its text properties are read.
            FengShuiInfo.Initialize()
            BaziChart.WarningText = BaziChart.WarningText & FengShuiInfo.PeachBlossomText & "。" & FengShuiInfo.LiteraryStarText & "。" & vbCrLf & vbCrLf
            ' ChildbirthAvoidanceText is added only when Gender2 is 女. The peach-blossom,
            ' literary-star and yearly gua texts are added for every chart.
            If BaziChart.Gender2 = "女" Then
                BaziChart.WarningText = BaziChart.WarningText & FengShuiInfo.ChildbirthAvoidanceText & vbCrLf
            End If
            BaziChart.WarningText = BaziChart.WarningText & FengShuiInfo.YearlyGuaText & vbCrLf & vbCrLf
            ' BuildDetailedReading fills TextG, and both happen only when ShowYearGanzhi is set.
            If BaziChart.ShowYearGanzhi Then
                BaziChart.BuildDetailedReading()
                BaziChart.WarningText = BaziChart.WarningText & BaziChart.TextG & vbCrLf
            End If
            ' GetStemRelatives and GetBranchRelatives are printed under one heading with a blank
            ' line between them.
            BaziChart.WarningText = BaziChart.WarningText & "天干地支六亲：" & vbCrLf
            BaziChart.WarningText = BaziChart.WarningText & BaziChart.GetStemRelatives() & vbCrLf & vbCrLf & BaziChart.GetBranchRelatives() & vbCrLf
            If BaziChart.ShowStemBranchStars Then
                BaziChart.WarningText = BaziChart.WarningText & "干支神煞（流年、流月、流日对照用）：" & vbCrLf
                BaziChart.WarningText = BaziChart.WarningText & BaziChart.GetGodTable()
            End If
            ' The Show* options from here through ShowMajorJunctures collect into LifeStageText,
            ' which is appended to WarningText as one block afterwards. Each builder runs only
            ' when its option is set, just before its text is read.
            If BaziChart.ShowYearMonthFortune Then
                LifeStageCalculator.BuildMonthlyFortune()
                BaziChart.LifeStageText = BaziChart.LifeStageText & LifeStageCalculator.CurrentBranch
            End If
            ' BuildExtraStarText runs on every build, but its text is added only when ShowYearStars
            ' is set.
            StarRules.BuildExtraStarText()
            If BaziChart.ShowYearStars Then
                BaziChart.LifeStageText = BaziChart.LifeStageText & StarRules.ExtraStarText
            End If
            If BaziChart.ShowYearInteractions Then
                LifeStageCalculator.BuildYearInteractionText()
                BaziChart.LifeStageText = BaziChart.LifeStageText & LifeStageCalculator.CurrentElement
            End If
            If BaziChart.ShowBoneWeight Then
                LunarCalendarCalculator.CalculateBoneWeightFortune()
                BaziChart.LifeStageText = BaziChart.LifeStageText & BaziChart.TextA
            End If
            If BaziChart.ShowLifePalaceTrend Then
                BaziChart.BuildLifePalaceTrend()
                BaziChart.LifeStageText = BaziChart.LifeStageText & "命宫趋向(" & BaziChart.LifePalacePillars(1) & "宫)：" & vbCrLf & BaziChart.TextC
            End If
            If BaziChart.ShowYearLuckyDays Then
                AlmanacNotes.BuildImportantDays()
                BaziChart.LifeStageText = BaziChart.LifeStageText & AlmanacNotes.ImportantDaysText & vbCrLf
            End If
            If BaziChart.ShowFanyinFuyinAges Then
                ' Fixed ages, not derived from the chart. The 伏吟 ages start at 1 and the 反吟 ages
                ' at 7, each rising in steps of 12: 1, 13, 25 and so on; 7, 19, 31 and so on.
                BaziChart.LifeStageText = BaziChart.LifeStageText & "反吟伏吟岁数：" & vbCrLf & "与年命伏吟之年岁有：1岁、13岁、25岁、37岁、49岁、61岁、73岁、85岁、97岁。" & vbCrLf & "与年命反吟之年岁有：7岁、19岁、31岁、43岁、55岁、67岁、79岁、91岁、103岁。" & vbCrLf & "注：以上为虚岁。" & vbCrLf & vbCrLf
            End If
            If BaziChart.ShowMajorJunctures Then
                AlmanacNotes.BuildReport()
                BaziChart.LifeStageText = BaziChart.LifeStageText & AlmanacNotes.PendingText & vbCrLf & vbCrLf
            End If
            ' LifeStageText was cleared at the top of this registered run, so it holds only this
            ' build's sections.
            BaziChart.WarningText = BaziChart.WarningText & BaziChart.LifeStageText
            ' From here on, each optional section appends straight to WarningText. Its builder is
            ' called only when the option is set, right before its text is read, and the sections
            ' appear in the order of these checks.
            If BaziChart.ShowLifeHexagram Then
                Call HexagramChart.ComputeYearHexagram()
                Call HexagramChart.BuildYearHexagramText()
                BaziChart.WarningText = BaziChart.WarningText & HexagramChart.LegacyNote & vbCrLf & HexagramChart.LegacyTitle & vbCrLf & vbCrLf
            End If
            If BaziChart.ShowGuiguzi Then
                Call HexagramFortune.BuildReport()
                BaziChart.WarningText = BaziChart.WarningText & "鬼谷子论命：" & vbCrLf & HexagramFortune.ReportText & vbCrLf & vbCrLf & vbCrLf
            End If
            If BaziChart.ShowPersonality Then
                Call DestinyReport.BuildReport()
                BaziChart.WarningText = BaziChart.WarningText & DestinyReport.FullReport
            End If
            If BaziChart.ShowMarriage Then
                Call MarriageFortune.BuildReport()
                BaziChart.WarningText = BaziChart.WarningText & MarriageFortune.Notes & vbCrLf & vbCrLf
            End If
            If BaziChart.ShowSiblings Then
                Call SiblingReport.BuildSiblingReport()
                BaziChart.WarningText = BaziChart.WarningText & SiblingReport.ReportText & vbCrLf & vbCrLf
            End If
            If BaziChart.ShowChildren Then
                ChildrenReading.BuildChildrenReport()
                ChildrenReading.AppendMoreChildrenNotes()
                BaziChart.WarningText = BaziChart.WarningText & ChildrenReading.Report & vbCrLf & vbCrLf
            End If
            If BaziChart.ShowWealth Then
                WealthFortune.BuildWealthText()
                WealthFortune.AppendWealthLines()
                BaziChart.WarningText = BaziChart.WarningText & WealthFortune.WealthText & vbCrLf
            End If
            If BaziChart.ShowCareer Then
                Call CareerReportBuilder.BuildCareerText()
                Call CareerReportBuilder.AppendChartRemarks()
                Call CareerReportBuilder.AppendFortuneRemarks()
                BaziChart.WarningText = BaziChart.WarningText & CareerReportBuilder.PrimaryText & vbCrLf & vbCrLf
            End If
            If BaziChart.ShowElementPathology Then
                Call BaziRemarks.BuildHealthReport()
                Call BaziRemarks.BuildEyeRemarks()
                Call BaziRemarks.AppendHealthWarnings()
                Call BaziRemarks.BuildRemarks()
                BaziChart.WarningText = BaziChart.WarningText & BaziRemarks.PrimaryText & vbCrLf & vbCrLf
            End If
            If BaziChart.ShowInheritanceAndParents Then
                ' The four InheritanceAnalyzer steps run in this order before ReportText is read.
                InheritanceAnalyzer.BuildInheritanceReport()
                InheritanceAnalyzer.AppendMotherAndFatherNotes()
                InheritanceAnalyzer.AppendParentDeathTimingNotes()
                InheritanceAnalyzer.AppendParentHealthNotes()
                BaziChart.WarningText = BaziChart.WarningText & InheritanceAnalyzer.ReportText & vbCrLf & vbCrLf
            End If
            If BaziChart.ShowRemedies Then
                Call TalentReader.BuildReading()
                BaziChart.WarningText = BaziChart.WarningText & TalentReader.ReadingText & vbCrLf
            End If
            ' The eight yearly-fortune options share one builder, which runs once however many of
            ' them are set. It runs after the ColumnHeaders above are filled.
            If BaziChart.ShowYearFortuneAges1To10 Or BaziChart.ShowYearFortuneAges11To20 Or BaziChart.ShowYearFortuneAges21To30 Or BaziChart.ShowYearFortuneAges31To40 Or BaziChart.ShowYearFortuneAges41To50 Or BaziChart.ShowYearFortuneAges51To60 Or BaziChart.ShowYearFortuneAges61To70 Or BaziChart.ShowYearFortuneAges71To80 Then
                Call FortuneReportBuilder.BuildFortuneReport3()
                BaziChart.WarningText = BaziChart.WarningText & FortuneReportBuilder.ReportText & vbCrLf
            End If
            If BaziChart.ShowYearElementScores Then
                Call BaziFortuneScorer.BuildFortuneReport()
                BaziChart.WarningText = BaziChart.WarningText & BaziFortuneScorer.ReportText & vbCrLf
            End If
            ' BuildStemReport takes the day stem and fills ListTextC, which is appended with no
            ' trailing line break.
            If BaziChart.ShowDayStemReading Then
                BaziChart.BuildStemReport(BaziChart.PillarNames(5))
                BaziChart.WarningText = BaziChart.WarningText & BaziChart.ListTextC
            End If
            If BaziChart.ShowNumberDestiny Then
                BaziChart.BuildTiesuanText()
                BaziChart.WarningText = BaziChart.WarningText & BaziChart.HighlightText & vbCrLf
            End If
            If BaziChart.ShowPillarReading Then
                BaziChart.BuildSameTimeText()
                BaziChart.WarningText = BaziChart.WarningText & BaziChart.ListTextD & vbCrLf
            End If
            ' Sections appear in call order, not in the settings dialog's order, so this one comes
            ' after the ShowPillarReading section.
            If BaziChart.ShowYizhangjing Then
                Call CareerReportBuilder.BuildMeaningText()
                BaziChart.WarningText = BaziChart.WarningText & CareerReportBuilder.SecondaryText & vbCrLf
            End If
            ' BuildChartText fills ChartText, which is followed by a fixed pointer to the program
            ' menu.
            Call BaziChart.BuildChartText()
            BaziChart.WarningText = BaziChart.WarningText & BaziChart.ChartText & vbCrLf & "‘串宫压运推导诀’内容可访问程序菜单‘八字知识’。" & vbCrLf
            ' Fixed closing notes, the same on every chart.
            BaziChart.WarningText = BaziChart.WarningText & vbCrLf & "    注：有灾或不顺：是指自己和本人亲属有病、伤、死亡、官非口舌、犯小人、牢役、婚灾、失业、破财、办事不利等，如有动变（如上学、工作、调动、升职、出差、旅行、迁居、从军等）或家有红白喜事（结婚、生孩、老人去世）以及家中有人行善积德、敬神信佛、放生等均可以解灾或减少不顺，这也是解灾的方法。" & vbCrLf & vbCrLf
            BaziChart.WarningText &= "    持明居士说：'裨由知命而达命，由达命而造命，由造命进而再解脱生死轮回，不再拘泥于命理五行，而能回向上乘。'又说：'命理精深缜(zhen)密，推算繁难，昔孔子罕言命，子贡叹天道不可得而闻，岂无故哉，知命最难，造命实易，但尽人事，莫问天道，先哲有云：命能使人穷，但不能使穷者不奋其志；能使人贱，但不能使贱者不砥其行；能使人富，但不能使之贷之以修德；能使人贵，但不能使其勉之以慎操，岂非人不听于命之隆污，而命实受损于人。夫闻道者，不为命之所囿，而能造乎命者也，且能断己命源之根本以出没于命所不及之处，人天三界，随意寄托，而得到真正的自由，若规规然以听天任命为宗，也将终于随业流转而已，莫之所出，徒乎奈何！'" & vbCrLf & vbCrLf
            BaziChart.WarningText &= "    注：十神所标注的'才'为正财，'财'为偏财。" & vbCrLf
            BaziChart.WarningText &= "    流年运程中十二神解释请看菜单'八字知识/十二神所主吉凶歌'。" & vbCrLf
            BaziChart.WarningText &= "    不利的个性或不好的命运，经过修持都是可以改善的。" & vbCrLf
            ' TextE goes in front and TextF at the end, wrapping everything built so far, so both
            ' must be ready before this line.
            BaziChart.WarningText = BaziChart.TextE & BaziChart.WarningText & vbCrLf & BaziChart.TextF

            ' The finished WarningText replaces the waiting text. PengZuText stays in BaziChart
            ' and is not shown here.
            GetPrintControl().Text = BaziChart.WarningText
            GetTextBox1().Text = BaziChart.GodText
            ' _isPrinting is the form's own field, separate from BaziChart.IsPrinting, which is
            ' tested during lunar conversion.
            _isPrinting = True
            BaziChart.IsBuildAborted = False
            Cursor = Cursors.Default
        Else
            ' An unregistered copy sees only this message, even though the date conversion and
            ' pillar steps above have already run.
            GetPrintControl().Text = _unregisteredMessage
            Cursor = Cursors.Default
        End If
    End Sub
End Class
