' Turns a birth moment into chart data by reading rows of the calendar table in a Jet (Access)
' database, and also converts a lunar date back to a Gregorian one, looks up the bone-weight text,
' and opens a textbook chapter in a window. BuildSolarTermInfo reads the rows for the month
' before, of and after the Gregorian birth month. It compares the birth time with each month's jie
' and zhongqi to fix the year and month pillars, the lunar day and month, and the jie toward which
' the luck cycle is counted. AdvanceLunarMonth works the other way, finding the Gregorian month
' whose row carries the wanted lunar month and writing the result into BirthData.
' CalculateBoneWeightFortune reads the year pillar and lunar month and day that BuildSolarTermInfo
' leaves in BaziChart, so BuildSolarTermInfo has to run first. Every method opens and disposes its
' own connection, and a failed query shows a message box.
Imports System.Data.OleDb

Module LunarCalendarCalculator
    '-----分析八字----------------------------------------------------------------------------------
    Sub BuildSolarTermInfo(ByRef birthYear As Short, ByRef birthMonth As Short, ByRef birthDay As Short, ByRef birthHour As Short, ByRef birthMinute As Short)
        ' Works from the Gregorian birth moment passed in, and returns nothing; all results go to
        ' BaziChart fields. Indexes 0, 1 and 2 of these arrays hold the row of the previous, the
        ' birth and the next Gregorian month, so later comparisons can pick the nearest jie on
        ' either side of the birth.
        Dim jieqiDays(3), jieqiHours(3), jieqiMinutes(3) As Short
        Dim leapFlags(3) As String
        Dim zhongqiDay As Short
        Dim zhongqiHour As Short
        Dim zhongqiMinute As Short
        Dim lunarMonthDays As Short
        Dim monthAdjusted As Short = 0
        Dim lunarMonth As Short
        Dim isYangBranch As Short
        Dim monthStem As Short
        Dim dayOffset As Short
        Dim jieqiLunarDay As Short
        Dim afterYearStart As Short = 0
        Dim beforeYearStart As Short = 0
        Dim queryYears(2), queryMonths(2) As Integer

        Dim leapMonthDays As Short
        Dim cycleIndex As Short
        Dim previousMonthDays As Short
        Dim solarMonth As Short
        Dim monthBranch As Short
        Dim cycleName As String
        Dim command3 As OleDbCommand
        Dim reader3 As OleDbDataReader
        Dim error3 As Exception

        ' Neighbouring months wrap across the year: for January 2000 the three lookups are (1999,
        ' 12), (2000, 1) and (2000, 2).
        queryYears(0) = birthYear
        queryMonths(0) = birthMonth - 1
        If queryMonths(0) = 0 Then
            queryMonths(0) = 12
            queryYears(0) = birthYear - 1
        End If
        queryYears(1) = birthYear
        queryMonths(1) = birthMonth
        queryYears(2) = birthYear
        queryMonths(2) = birthMonth + 1
        If queryMonths(2) = 13 Then
            queryMonths(2) = 1
            queryYears(2) = birthYear + 1
        End If
        Dim connectionString As String
        connectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseSetup.DatabasePath & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' Reader ordinals below follow this column order (0 JieqiDay, 1 Lmonth, 2 JieqiNDay, 3
        ' JieqiHour, 4 JieqiMinute, 5 to 7 zhongqi day, hour and minute, 8 Ldays, 9 LdaysA, 10
        ' LeapFlag). If several rows match, the last one read wins; if none match, the fields keep
        ' their zero or Nothing defaults.
        Dim sql As String = "SELECT JieqiDay, Lmonth, JieqiNDay, JieqiHour, JieqiMinute, ZhongqiDay, ZhongqiHour, ZhongqiMinute, " & _
                              "Ldays, LdaysA, LeapFlag from calendar WHERE Nian = ? AND JieqiMonth = ? "
        Using connection1 As OleDbConnection = New OleDbConnection(connectionString)
            Dim command1 As OleDbCommand = New OleDbCommand(sql, connection1)

            ' OleDb parameters are positional, so the two values must be added in the order of the
            ' question marks: year first, month second.
            command1.Parameters.AddWithValue("", queryYears(0))
            command1.Parameters.AddWithValue("", queryMonths(0))


            Try
                connection1.Open()
                Dim reader1 As OleDbDataReader = command1.ExecuteReader()
                While reader1.Read()
                    jieqiDays(0) = reader1(0)
                    jieqiHours(0) = reader1(3)
                    jieqiMinutes(0) = reader1(4)

                    ' The Ldays of the previous month's row is kept only for borrowing days when
                    ' the lunar day computed later drops to zero or below and LdaysA of the birth
                    ' month is zero.
                    previousMonthDays = reader1(8)
                    leapFlags(0) = reader1(10)

                End While
                reader1.Close()

            Catch error1 As Exception
                ' A failed read stops the whole build: the message is shown, IsBuildAborted is
                ' raised for the caller, and Using still disposes the connection on the early
                ' exit.
                MsgBox(error1.Message)
                BaziChart.IsBuildAborted = True
                Exit Sub
            End Try
        End Using
        Dim connection2 As OleDbConnection = New OleDbConnection(connectionString)


        Try

            Dim command2 As OleDbCommand = New OleDbCommand(sql, connection2)
            command2.Parameters.AddWithValue("", queryYears(1))
            command2.Parameters.AddWithValue("", queryMonths(1))


            '-----获取农历

            Try
                connection2.Open()
                Dim reader2 As OleDbDataReader = command2.ExecuteReader()
                While reader2.Read()
                    jieqiDays(1) = reader2(0)
                    ' Lmonth and JieqiNDay give the lunar month and lunar day on which this
                    ' month's jie falls; the lunar birth date is counted from that anchor.
                    lunarMonth = reader2(1)
                    jieqiLunarDay = reader2(2)
                    lunarMonthDays = reader2(8)
                    leapMonthDays = reader2(9)
                    jieqiHours(1) = reader2(3)
                    jieqiMinutes(1) = reader2(4)

                    leapFlags(1) = reader2(10)

                    zhongqiDay = reader2(5)
                    zhongqiHour = reader2(6)
                    zhongqiMinute = reader2(7)
                End While
                reader2.Close()

            Catch error2 As Exception
                MsgBox(error2.Message)
                BaziChart.IsBuildAborted = True
                Exit Sub
            End Try

        Finally

            ' The manual Finally disposes the connection even when the inner Catch leaves through
            ' Exit Sub.
            If Not connection2 Is Nothing Then
                DirectCast(connection2, IDisposable).Dispose()
            End If
        End Try

        ' Display text for the birth month's jie and zhongqi times; both name tables are indexed
        ' by the Gregorian month number.
        BaziChart.ElementText = "当月节气：" & BaziChart.SolarTermsFirstHalf(birthMonth) & "（" & jieqiDays(1) & "日" & jieqiHours(1) & "：" & jieqiMinutes(1) & "）；中气：" & BaziChart.SolarTermsSecondHalf(birthMonth) & _
            "（" & zhongqiDay & "日" & zhongqiHour & "：" & zhongqiMinute & "）"
        BaziChart.JieDay = jieqiDays(1)


        ' Each month block assigns by comparing the birth moment with that month's zhongqi. On or
        ' after it (an equal minute counts as after) the later branch is used, before it the
        ' earlier one, e.g. 25 January with zhongqi on the 20th gives 寅, 10 January gives 丑. The
        ' two conditions are exact complements, so one assignment always happens for months 1 to
        ' 12.
        If birthMonth = 1 Then
            If birthDay > zhongqiDay Or (birthDay = zhongqiDay And birthHour > zhongqiHour) Or _
               (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute >= zhongqiMinute) Then
                BaziChart.YearBranchText = "寅"
            End If
            If birthDay < zhongqiDay Or (birthDay = zhongqiDay And birthHour < zhongqiHour) Or _
               (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute < zhongqiMinute) Then
                BaziChart.YearBranchText = "丑"
            End If
        End If
        If birthMonth = 2 Then
            If birthDay > zhongqiDay Or (birthDay = zhongqiDay And birthHour > zhongqiHour) Or _
               (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute >= zhongqiMinute) Then
                BaziChart.YearBranchText = "卯"
            End If
            If birthDay < zhongqiDay Or (birthDay = zhongqiDay And birthHour < zhongqiHour) Or _
               (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute < zhongqiMinute) Then
                BaziChart.YearBranchText = "寅"
            End If
        End If
        If birthMonth = 3 Then
            If birthDay > zhongqiDay Or (birthDay = zhongqiDay And birthHour > zhongqiHour) Or _
               (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute >= zhongqiMinute) Then
                BaziChart.YearBranchText = "辰"
            End If
            If birthDay < zhongqiDay Or (birthDay = zhongqiDay And birthHour < zhongqiHour) Or _
               (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute < zhongqiMinute) Then
                BaziChart.YearBranchText = "卯"
            End If
        End If
        If birthMonth = 4 Then
            If birthDay > zhongqiDay Or (birthDay = zhongqiDay And birthHour > zhongqiHour) Or _
               (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute >= zhongqiMinute) Then
                BaziChart.YearBranchText = "巳"
            End If
            If birthDay < zhongqiDay Or (birthDay = zhongqiDay And birthHour < zhongqiHour) Or _
                (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute < zhongqiMinute) Then
                BaziChart.YearBranchText = "辰"
            End If
        End If
        If birthMonth = 5 Then
            If birthDay > zhongqiDay Or (birthDay = zhongqiDay And birthHour > zhongqiHour) Or _
               (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute >= zhongqiMinute) Then
                BaziChart.YearBranchText = "午"
            End If
            If birthDay < zhongqiDay Or (birthDay = zhongqiDay And birthHour < zhongqiHour) Or _
                (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute < zhongqiMinute) Then
                BaziChart.YearBranchText = "巳"
            End If
        End If
        If birthMonth = 6 Then
            If birthDay > zhongqiDay Or (birthDay = zhongqiDay And birthHour > zhongqiHour) Or _
               (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute >= zhongqiMinute) Then
                BaziChart.YearBranchText = "未"
            End If
            If birthDay < zhongqiDay Or (birthDay = zhongqiDay And birthHour < zhongqiHour) Or _
               (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute < zhongqiMinute) Then
                BaziChart.YearBranchText = "午"
            End If
        End If

        If birthMonth = 7 Then
            If birthDay > zhongqiDay Or (birthDay = zhongqiDay And birthHour > zhongqiHour) Or _
               (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute >= zhongqiMinute) Then
                BaziChart.YearBranchText = "申"
            End If
            If birthDay < zhongqiDay Or (birthDay = zhongqiDay And birthHour < zhongqiHour) Or _
                (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute < zhongqiMinute) Then
                BaziChart.YearBranchText = "未"
            End If
        End If
        If birthMonth = 8 Then
            If birthDay > zhongqiDay Or (birthDay = zhongqiDay And birthHour > zhongqiHour) Or _
               (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute >= zhongqiMinute) Then
                BaziChart.YearBranchText = "酉"
            End If
            If birthDay < zhongqiDay Or (birthDay = zhongqiDay And birthHour < zhongqiHour) Or _
                (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute < zhongqiMinute) Then
                BaziChart.YearBranchText = "申"
            End If
        End If
        If birthMonth = 9 Then
            If birthDay > zhongqiDay Or (birthDay = zhongqiDay And birthHour > zhongqiHour) Or _
               (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute >= zhongqiMinute) Then
                BaziChart.YearBranchText = "戌"
            End If
            If birthDay < zhongqiDay Or (birthDay = zhongqiDay And birthHour < zhongqiHour) Or _
                (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute < zhongqiMinute) Then
                BaziChart.YearBranchText = "酉"
            End If
        End If
        If birthMonth = 10 Then
            If birthDay > zhongqiDay Or (birthDay = zhongqiDay And birthHour > zhongqiHour) Or _
               (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute >= zhongqiMinute) Then
                BaziChart.YearBranchText = "亥"
            End If
            If birthDay < zhongqiDay Or (birthDay = zhongqiDay And birthHour < zhongqiHour) Or _
                (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute < zhongqiMinute) Then
                BaziChart.YearBranchText = "戌"
            End If
        End If
        If birthMonth = 11 Then
            If birthDay > zhongqiDay Or (birthDay = zhongqiDay And birthHour > zhongqiHour) Or _
               (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute >= zhongqiMinute) Then
                BaziChart.YearBranchText = "子"
            End If
            If birthDay < zhongqiDay Or (birthDay = zhongqiDay And birthHour < zhongqiHour) Or _
                (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute < zhongqiMinute) Then
                BaziChart.YearBranchText = "亥"
            End If
        End If
        If birthMonth = 12 Then
            If birthDay > zhongqiDay Or (birthDay = zhongqiDay And birthHour > zhongqiHour) Or _
               (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute >= zhongqiMinute) Then
                BaziChart.YearBranchText = "丑"
            End If
            If birthDay < zhongqiDay Or (birthDay = zhongqiDay And birthHour < zhongqiHour) Or _
                (birthDay = zhongqiDay And birthHour = zhongqiHour And birthMinute < zhongqiMinute) Then
                BaziChart.YearBranchText = "子"
            End If
        End If


        ' The next month's jie is needed only when the luck cycle counts forward from a birth
        ' already past this month's jie.
        Dim connection3 As OleDbConnection = New OleDbConnection(connectionString)

        Try
            command3 = New OleDbCommand(sql, connection3)
            command3.Parameters.AddWithValue("", queryYears(2))
            command3.Parameters.AddWithValue("", queryMonths(2))

            Try
                connection3.Open()
                reader3 = command3.ExecuteReader()
                While reader3.Read()
                    jieqiDays(2) = reader3(0)
                    jieqiHours(2) = reader3(3)
                    jieqiMinutes(2) = reader3(4)

                    leapFlags(2) = reader3(10)
                End While
                reader3.Close()

            Catch error3
                MsgBox(error3.Message)
                BaziChart.IsBuildAborted = True
                Exit Sub
            End Try

        Finally


            If Not connection3 Is Nothing Then
                DirectCast(connection3, IDisposable).Dispose()
            End If
        End Try

        '计算年干支
        If (birthMonth > 2 Or (birthMonth = 2 And birthDay > jieqiDays(1))) Or _
        (birthMonth = 2 And birthDay = jieqiDays(1) And birthHour > jieqiHours(1)) Or _
        (birthMonth = 2 And birthDay = jieqiDays(1) And birthHour = jieqiHours(1) And birthMinute >= jieqiMinutes(1)) Then
            ' On or after February's jie the year counts as birthYear itself. The offset makes
            ' 1984 give 1984 - 1882 + 19 = 121, which the Mod below turns into index 1 of
            ' SixtyCycleNames.
            cycleIndex = birthYear - 1882 + 19
            BaziChart.LunarBirthYear = birthYear
            afterYearStart = 1
        End If


        If (birthMonth < 2 Or (birthMonth = 2 And birthDay < jieqiDays(1))) Or _
        (birthMonth = 2 And birthDay = jieqiDays(1) And birthHour < jieqiHours(1)) Or _
        (birthMonth = 2 And birthDay = jieqiDays(1) And birthHour = jieqiHours(1) And birthMinute < jieqiMinutes(1)) Then
            ' Before February's jie the birth still belongs to the previous year, so the index and
            ' LunarBirthYear both drop by one and beforeYearStart is set for the final year check.
            cycleIndex = birthYear - 1882 + 19 - 1
            BaziChart.LunarBirthYear = birthYear - 1
            beforeYearStart = 1
        End If

        ' Mod 60 gives 0 to 59, and 0 is moved to 60 so the index stays in 1..60 for positive
        ' inputs, matching the table's one-based layout.
        cycleIndex = cycleIndex Mod 60
        If cycleIndex = 0 Then
            cycleIndex = 60
        End If
        cycleName = BaziChart.SixtyCycleNames(cycleIndex)
        ' The cycle name is read as two characters: the first is stored as the year stem, the
        ' second as the year branch.
        BaziChart.PillarNames(1) = Mid(cycleName, 1, 1)
        BaziChart.PillarNames(2) = Mid(cycleName, 2, 1)

        '计算月干支

        If birthDay < jieqiDays(1) Or (birthDay = jieqiDays(1) And birthHour < jieqiHours(1)) Or _
     (birthDay = jieqiDays(1) And birthHour = jieqiHours(1) And birthMinute < jieqiMinutes(1)) Then
            ' Before the birth month's jie the solar month is still the previous one; January then
            ' gives 0, which the next check wraps to 12.
            solarMonth = birthMonth - 1
        End If

        If birthDay > jieqiDays(1) Or (birthDay = jieqiDays(1) And birthHour > jieqiHours(1)) Or _
     (birthDay = jieqiDays(1) And birthHour = jieqiHours(1) And birthMinute >= jieqiMinutes(1)) Then
            solarMonth = birthMonth
        End If

        If solarMonth = 0 Then
            solarMonth = 12
        End If
        ' The branch number is the solar month plus one, wrapped, so February after its jie maps
        ' to branch 3 and December to 1.
        monthBranch = solarMonth + 1
        If monthBranch > 12 Then
            monthBranch = monthBranch - 12
        End If
        BaziChart.PillarNames(4) = BaziChart.EarthlyBranches(monthBranch)
        ' StemValueA, set from the year stem, is the base for the month stem formula below.
        BaziChart.SetStemValueA(BaziChart.PillarNames(1))
        ' Branches 1 and 2 are renumbered 13 and 14 so the months after December continue the same
        ' year's stem sequence instead of restarting it.
        If monthBranch = 1 Then
            monthBranch = 13
        End If
        If monthBranch = 2 Then
            monthBranch = 14
        End If
        ' With StemValueA 1, branch 3 gives stem 1 and branch 14 gives (14 - 3 + 1) Mod 10 = 2; a
        ' remainder of 0 becomes 10 because the stem table is one-based.
        monthStem = (monthBranch - 3 + BaziChart.StemValueA) Mod 10
        If monthStem = 0 Then
            monthStem = 10
        End If
        BaziChart.PillarNames(3) = BaziChart.HeavenlyStems(monthStem)

        '----------------

        dayOffset = birthDay - jieqiDays(1)
        ' The lunar day is the jie's lunar day plus the Gregorian days since the jie: jie on the
        ' 5th at lunar day 27 and birth on the 10th give 32, birth on the 1st gives 23. Values
        ' outside the lunar month are folded into the neighbouring month below.
        BaziChart.LunarBirthDay = jieqiLunarDay + dayOffset
        ' An hour of 23 already counts toward the next day, unless UseLateRatHour (夜子时) is set.
        If birthHour = 23 And Not BaziChart.UseLateRatHour Then
            ' Adding a day here can push the value past the month length; the rollover below then
            ' handles it.
            BaziChart.LunarBirthDay = BaziChart.LunarBirthDay + 1
        End If

        ' A lunar day of zero or less borrows from the previous lunar month. LdaysA is used as
        ' that month's length when non-zero, otherwise the previous Gregorian row's Ldays is used.
        ' The paired blocks for leapFlags(0) set the same values, so only whether LdaysA is zero
        ' changes the result. Example: day -2 with a 30-day month gives day 28 of lunarMonth - 1.
        If BaziChart.LunarBirthDay <= 0 And leapMonthDays <> 0 And leapFlags(0) <> "True" And leapFlags(0) <> "Yes" And leapFlags(0) <> "On" Then
            BaziChart.LunarBirthMonth = lunarMonth - 1
            BaziChart.LunarBirthDay = leapMonthDays + BaziChart.LunarBirthDay
            monthAdjusted = 1
        End If

        If BaziChart.LunarBirthDay <= 0 And leapMonthDays <> 0 And (leapFlags(0) = "True" Or leapFlags(0) = "Yes" Or leapFlags(0) = "On") Then
            BaziChart.LunarBirthMonth = lunarMonth - 1
            BaziChart.LunarBirthDay = leapMonthDays + BaziChart.LunarBirthDay
            monthAdjusted = 1
        End If

        If BaziChart.LunarBirthDay <= 0 And leapMonthDays = 0 And leapFlags(0) <> "True" And leapFlags(0) <> "Yes" And leapFlags(0) <> "On" Then
            BaziChart.LunarBirthMonth = lunarMonth - 1
            BaziChart.LunarBirthDay = previousMonthDays + BaziChart.LunarBirthDay
            monthAdjusted = 1
        End If

        If BaziChart.LunarBirthDay <= 0 And leapMonthDays = 0 And (leapFlags(0) = "True" Or leapFlags(0) = "Yes" Or leapFlags(0) = "On") Then
            BaziChart.LunarBirthMonth = lunarMonth - 1
            BaziChart.LunarBirthDay = previousMonthDays + BaziChart.LunarBirthDay
            monthAdjusted = 1
        End If
        ' Borrowing from lunar month 1 gives 0, wrapped here to 12.
        If BaziChart.LunarBirthMonth = 0 Then
            BaziChart.LunarBirthMonth = 12
        End If

        ' Only when no borrow happened: a day inside the current lunar month keeps Lmonth, and a
        ' row flagged "True", "Yes" or "On" also marks the birth month as leap.
        If BaziChart.LunarBirthDay > 0 And BaziChart.LunarBirthDay <= lunarMonthDays And monthAdjusted = 0 And leapFlags(1) <> "True" And leapFlags(1) <> "Yes" And leapFlags(1) <> "On" Then
            BaziChart.LunarBirthMonth = lunarMonth
        End If
        If BaziChart.LunarBirthDay > 0 And BaziChart.LunarBirthDay <= lunarMonthDays And monthAdjusted = 0 And (leapFlags(1) = "True" Or leapFlags(1) = "Yes" Or leapFlags(1) = "On") Then
            BaziChart.LunarBirthMonth = lunarMonth
            BaziChart.LeapMonthText = "是"
        End If
        ' A day past the month length moves into the next lunar month, e.g. day 32 in a 30-day
        ' month becomes day 2 of lunarMonth + 1. If the next row is flagged leap, the month number
        ' stays the same and is marked leap instead of increasing.
        If BaziChart.LunarBirthDay > 0 And BaziChart.LunarBirthDay > lunarMonthDays And monthAdjusted = 0 And leapFlags(2) <> "True" And leapFlags(2) <> "Yes" And leapFlags(2) <> "On" Then
            BaziChart.LunarBirthMonth = lunarMonth + 1
            BaziChart.LunarBirthDay = BaziChart.LunarBirthDay - lunarMonthDays
        End If
        If BaziChart.LunarBirthDay > 0 And BaziChart.LunarBirthDay > lunarMonthDays And monthAdjusted = 0 And (leapFlags(2) = "True" Or leapFlags(2) = "Yes" Or leapFlags(2) = "On") Then
            BaziChart.LunarBirthMonth = lunarMonth
            BaziChart.LunarBirthDay = BaziChart.LunarBirthDay - lunarMonthDays
            BaziChart.LeapMonthText = "是"
        End If

        ' lunarMonth + 1 after month 12 wraps back to 1.
        If BaziChart.LunarBirthMonth > 12 Then
            BaziChart.LunarBirthMonth = BaziChart.LunarBirthMonth - 12
        End If

        ' A February birth past the jie whose lunar month is still 12 belongs to the previous
        ' lunar year even though the pillar year has already changed.
        If afterYearStart = 1 And BaziChart.LunarBirthMonth = 12 And birthMonth = 2 Then
            BaziChart.LunarBirthYear = birthYear - 1
        End If


        '判断顺排逆排
        If BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "戌" Then
            ' 子, 寅, 辰, 午, 申 and 戌 count as yang here; any other year branch is taken as yin.
            isYangBranch = 1
        Else
            isYangBranch = 0
        End If


        ' And binds tighter than Or, so the first part reads (gender code 1 and yang) or (gender
        ' code 0 and yin), the forward-counting case. Going forward, the target is the next jie:
        ' the next month's jie when the birth is on or after this month's, otherwise this month's
        ' own jie. The month, day, hour and minute of that jie are stored in LabelWidth,
        ' LabelHeight, IconSize and IconPadding.
        If (BaziChart.GetGenderCode(BaziChart.Gender2) = 1 And isYangBranch = 1 Or BaziChart.GetGenderCode(BaziChart.Gender2) = 0 And isYangBranch = 0) And _
         (birthDay > jieqiDays(1) Or (birthDay = jieqiDays(1) And birthHour > jieqiHours(1)) Or _
         (birthDay = jieqiDays(1) And birthHour = jieqiHours(1) And birthMinute >= jieqiMinutes(1))) Then
            ' birthMonth + 1 is not wrapped here, so a December birth stores 13.
            BaziChart.LabelWidth = birthMonth + 1
            BaziChart.LabelHeight = jieqiDays(2)
            BaziChart.IconSize = jieqiHours(2)
            BaziChart.IconPadding = jieqiMinutes(2)
        End If
        If (BaziChart.GetGenderCode(BaziChart.Gender2) = 1 And isYangBranch = 1 Or BaziChart.GetGenderCode(BaziChart.Gender2) = 0 And isYangBranch = 0) And _
         (birthDay < jieqiDays(1) Or (birthDay = jieqiDays(1) And birthHour < jieqiHours(1)) Or _
         (birthDay = jieqiDays(1) And birthHour = jieqiHours(1) And birthMinute < jieqiMinutes(1))) Then
            BaziChart.LabelWidth = birthMonth
            BaziChart.LabelHeight = jieqiDays(1)
            BaziChart.IconSize = jieqiHours(1)
            BaziChart.IconPadding = jieqiMinutes(1)
        End If
        ' Backward counting uses the jie just before the birth: this month's when the birth is on
        ' or after it, otherwise the previous month's jie.
        If (BaziChart.GetGenderCode(BaziChart.Gender2) = 1 And isYangBranch = 0 Or BaziChart.GetGenderCode(BaziChart.Gender2) = 0 And isYangBranch = 1) And _
         (birthDay > jieqiDays(1) Or (birthDay = jieqiDays(1) And birthHour > jieqiHours(1)) Or _
         (birthDay = jieqiDays(1) And birthHour = jieqiHours(1) And birthMinute >= jieqiMinutes(1))) Then
            BaziChart.LabelWidth = birthMonth
            BaziChart.LabelHeight = jieqiDays(1)
            BaziChart.IconSize = jieqiHours(1)
            BaziChart.IconPadding = jieqiMinutes(1)
        End If
        If (BaziChart.GetGenderCode(BaziChart.Gender2) = 1 And isYangBranch = 0 Or BaziChart.GetGenderCode(BaziChart.Gender2) = 0 And isYangBranch = 1) And _
         (birthDay < jieqiDays(1) Or (birthDay = jieqiDays(1) And birthHour < jieqiHours(1)) Or _
         (birthDay = jieqiDays(1) And birthHour = jieqiHours(1) And birthMinute < jieqiMinutes(1))) Then
            ' birthMonth - 1 is not wrapped here, so a January birth stores 0.
            BaziChart.LabelWidth = birthMonth - 1
            BaziChart.LabelHeight = jieqiDays(0)
            BaziChart.IconSize = jieqiHours(0)
            BaziChart.IconPadding = jieqiMinutes(0)
        End If
        '---end 判断顺排逆排
        If beforeYearStart = 1 And BaziChart.LunarBirthMonth = 1 Then
            ' Born before February's jie, so the year was set back by one, but the lunar month has
            ' already reached 1, which means the lunar new year has passed and the lunar year is
            ' birthYear again.
            BaziChart.LunarBirthYear = BaziChart.LunarBirthYear + 1
        End If
    End Sub

    '-----计算国历阳历的日期-----------------------------------------------------------------------
    Sub AdvanceLunarMonth(ByRef lunarYear As Short, ByRef lunarMonth As Short, ByRef lunarDay As Short)

        ' Converts a lunar date into a Gregorian date in BirthData by finding a Gregorian month
        ' whose calendar row anchors the wanted lunar month at its jie. BaziChart.LeapMonthText
        ' selects whether the leap copy of the month is meant; any other value leaves isLeap at 0.
        Dim isLeap As Short
        Dim solarMonth As Short
        Dim rowLunarMonth As Short
        Dim rowLunarDay As Short
        Dim dayOffset As Short
        Dim jieqiDay As Short
        Dim monthDays As Short
        If BaziChart.LeapMonthText = "是" Then isLeap = 1
        If BaziChart.LeapMonthText = "否" Then isLeap = 0
        Dim isLeapYear As Short = 0
        Dim queryYear As Short
        Dim previousMonth As Short
        Dim previousMonthDays As Short
        Dim monthDaysA As Short

        Dim queryError As Exception
        Dim connectionString As String
        Dim command As OleDbCommand
        Dim reader As OleDbDataReader
        Dim sql As String

        Do
            queryYear = lunarYear
            Select Case isLeap
                Case 0
                    ' The first guess is the Gregorian month one after the lunar month, or two
                    ' after for a leap month, since the leap copy follows the ordinary one. Month
                    ' 13 wraps to January of the next year.
                    solarMonth = lunarMonth + 1
                Case 1
                    solarMonth = lunarMonth + 2
            End Select
            If solarMonth > 12 Then
                solarMonth = 1
                queryYear = queryYear + 1
            End If

            connectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseSetup.DatabasePath & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

            sql = "SELECT JieqiDay, Lmonth, JieqiNDay, Ldays, LdaysA from calendar WHERE Nian = ? AND JieqiMonth = ? "

            ' Steps back one month to read that month's Ldays before the main lookup; the step is
            ' undone after the query.
            solarMonth = solarMonth - 1
            If solarMonth = 0 Then
                solarMonth = 12
                queryYear = queryYear - 1
            End If

            Using connection1 As OleDbConnection = New OleDbConnection(connectionString)
                Dim command1 As OleDbCommand = New OleDbCommand(sql, connection1)
                command1.Parameters.AddWithValue("", queryYear)
                command1.Parameters.AddWithValue("", solarMonth)


                Try
                    connection1.Open()
                    Dim reader1 As OleDbDataReader = command1.ExecuteReader()
                    While reader1.Read()
                        previousMonthDays = reader1(3)


                    End While
                    reader1.Close()
                Catch error1 As Exception
                    ' Unlike the main query, a failure here only shows the message and the
                    ' conversion continues.
                    MsgBox(error1.Message)

                End Try

            End Using
            ' Restores the guessed month, with December + 1 going back to January of the next
            ' year.
            solarMonth = solarMonth + 1
            If solarMonth = 13 Then
                solarMonth = 1
                queryYear = queryYear + 1
            End If


            Dim connection2 As OleDbConnection = New OleDbConnection(connectionString)
            Try
                command = New OleDbCommand(sql, connection2)
                command.Parameters.AddWithValue("", queryYear)
                command.Parameters.AddWithValue("", solarMonth)


                Try
                    connection2.Open()
                    reader = command.ExecuteReader()
                    While reader.Read()
                        ' From the guessed month's row: the Gregorian jie day and the lunar month
                        ' and day it falls on, plus Ldays and LdaysA. As above, the last matching
                        ' row wins.
                        jieqiDay = reader(0)
                        rowLunarMonth = reader(1)
                        rowLunarDay = reader(2)
                        monthDays = reader(3)
                        monthDaysA = reader(4)

                    End While
                    reader.Close()
                Catch queryError
                    MsgBox(queryError.Message)
                    BaziChart.IsBuildAborted = True
                    Exit Sub

                End Try
            Finally
                If Not connection2 Is Nothing Then
                    DirectCast(connection2, IDisposable).Dispose()
                End If
            End Try


            ' A leap month is accepted only when IsSpecialYearMonth reports 1 for the lunar year
            ' and month; a non-leap request ends the loop at once.
            If BaziChart.IsSpecialYearMonth(lunarYear, lunarMonth) = 1 And isLeap = 1 Then
                BaziChart.IsPrinting = False
                Exit Do
            End If
            If Not (BaziChart.IsSpecialYearMonth(lunarYear, lunarMonth) = 0 And isLeap = 1) Then
                Exit Do
            End If
            ' Per the message, a leap month was asked for where none exists. The flag is cleared
            ' and LeapMonthText is set to "否", then the loop repeats with the ordinary month
            ' guess.
            isLeap = 0
            MsgBox("农历本月非闰月，不要选择农历闰月！")
            BaziChart.LeapMonthText = "否"
            BaziChart.IsPrinting = True
        Loop

        BirthData.SolarYear = queryYear
        ' Same lunar month as the row: the offset is counted from the jie's lunar day, e.g. jie on
        ' the 6th at lunar day 15 and lunarDay 20 give offset 5 and solar day 11.
        If rowLunarMonth = lunarMonth Then
            dayOffset = lunarDay - rowLunarDay
            BirthData.SolarMonth = solarMonth
        End If
        ' The row's month is earlier, or it wraps (row 12 with wanted month 1 gives 11 > 10), so
        ' the wanted day lies in the next lunar month. Row month 3 at day 20 with Ldays 30 and
        ' wanted day 2 give 2 + 30 - 20 = 12. When neither test holds, dayOffset keeps its initial
        ' 0 and SolarMonth is not assigned here.
        If rowLunarMonth < lunarMonth Or (rowLunarMonth - lunarMonth) > 10 Then
            dayOffset = lunarDay + monthDays - rowLunarDay
            BirthData.SolarMonth = solarMonth
        End If
        BirthData.SolarDay = jieqiDay + dayOffset
        '判断闰年
        If (BirthData.SolarYear Mod 4 = 0 And BirthData.SolarYear Mod 100 <> 0) Or (BirthData.SolarYear Mod 400 = 0) Then
            isLeapYear = 1

        End If
        '闰年2月的情况
        If BirthData.SolarDay > 29 And solarMonth = 2 And isLeapYear = 1 Then
            BirthData.SolarDay = BirthData.SolarDay - BaziChart.DaysInMonth(solarMonth) - 1
            BirthData.SolarMonth = BirthData.SolarMonth + 1
        End If

        ' Other months roll over by the DaysInMonth entry of the row's month; the leap February
        ' case is kept out because it was handled just above.
        If BirthData.SolarDay > BaziChart.DaysInMonth(solarMonth) And (isLeapYear = 0 Or (isLeapYear = 1 And solarMonth <> 2)) Then
            BirthData.SolarMonth = BirthData.SolarMonth + 1
            BirthData.SolarDay = BirthData.SolarDay - BaziChart.DaysInMonth(solarMonth)
        End If
        previousMonth = solarMonth - 1
        If previousMonth = 0 Then
            previousMonth = 12
        End If

        ' A non-positive day borrows the previous month's length; a leap-year February borrows one
        ' extra day in the block that follows.
        If BirthData.SolarDay <= 0 And (isLeapYear = 0 Or (isLeapYear = 1 And previousMonth <> 2)) Then
            BirthData.SolarMonth = BirthData.SolarMonth - 1
            BirthData.SolarDay = BirthData.SolarDay + BaziChart.DaysInMonth(previousMonth)
        End If
        '如果是闰年2月的情况
        If BirthData.SolarDay <= 0 And isLeapYear = 1 And previousMonth = 2 Then
            BirthData.SolarMonth = BirthData.SolarMonth - 1
            BirthData.SolarDay = BirthData.SolarDay + BaziChart.DaysInMonth(previousMonth) + 1
        End If
        ' The month stepping above can leave 0 or 13, and both are wrapped here with the year
        ' adjusted.
        If BirthData.SolarMonth = 0 Then
            BirthData.SolarMonth = 12
            BirthData.SolarYear = BirthData.SolarYear - 1
        End If
        If BirthData.SolarMonth > 12 Then
            BirthData.SolarMonth = 1
            BirthData.SolarYear = BirthData.SolarYear + 1
        End If
    End Sub

    ''' <summary>
    ''' Sums the year, month, day and hour weights into a number of tenths and looks up the matching
    ''' Chenggu text. Pillars 1, 2 and 8, LunarBirthMonth and LunarBirthDay must already be set.
    ''' </summary>
    Sub CalculateBoneWeightFortune()


        Dim yearWeight As Single
        Dim monthWeight As Single
        Dim dayWeight As Single
        Dim hourWeight As Single
        Dim totalWeight As Single
        Dim weightCode As Short
        ' The year weight is indexed by the position of the stem-branch pair in the sixty-cycle,
        ' the month and day weights directly by the lunar month and day, and the hour weight by
        ' the index of pillar 8's branch.
        yearWeight = BaziChart.JiaziWeights(BaziChart.GetCycleIndex(BaziChart.PillarNames(1) & BaziChart.PillarNames(2)))
        monthWeight = BaziChart.MonthWeights(BaziChart.LunarBirthMonth)
        dayWeight = BaziChart.DayWeights(BaziChart.LunarBirthDay)
        hourWeight = BaziChart.HourWeights(BaziChart.GetBranchIndex(BaziChart.PillarNames(8)))

        totalWeight = yearWeight + monthWeight + dayWeight + hourWeight

        ' Converting the Single to Short rounds to the nearest integer rather than truncating, so
        ' a sum such as 3.4 gives 34 even if the float sits just below it.
        weightCode = totalWeight * 10

        BaziChart.TextA = vbCrLf & "袁天罡称骨算命：" & vbCrLf
        BaziChart.TextB = ""

        Dim liangText As String
        Dim qianText As String
        ' The first digit of weightCode picks the liang word and the second digit picks the qian
        ' word; both words come from ChineseMonthNames indexed by the digit.
        liangText = BaziChart.ChineseMonthNames(CShort(Mid(CStr(weightCode), 1, 1)))
        If Len(totalWeight) > 1 Then
            qianText = BaziChart.ChineseMonthNames(CShort(Mid(CStr(weightCode), 2, 1)))
        Else
            qianText = "零"
        End If

        Dim DaYuNP_out_open As OleDbConnection
        Dim DaYuNP_out_comand As OleDbCommand
        Dim DaYuNP_out_read As OleDbDataReader
        Dim connectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseSetup.DatabasePath & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' The Chenggu text is keyed by the same tenths value, so 34 looks up the row for 3 liang 4
        ' qian.
        Dim sql As String = "SELECT Text from Chenggu WHERE Amount = ? "
        DaYuNP_out_open = New OleDbConnection(connectionString)
        Try
            DaYuNP_out_comand = New OleDbCommand(sql, DaYuNP_out_open)
            DaYuNP_out_comand.Parameters.AddWithValue("", weightCode)
            Try
                DaYuNP_out_open.Open()

                DaYuNP_out_read = DaYuNP_out_comand.ExecuteReader()

                ' Each matching row appends its text to TextA, while TextB keeps only the last
                ' row's text.
                While DaYuNP_out_read.Read()
                    If Len(totalWeight) > 1 Then
                        ' When the qian word is "零" the qian part is left out of the heading.
                        If qianText <> "零" Then
                            BaziChart.TextA = BaziChart.TextA & "此命局为" & liangText & "两" & qianText & "钱：" & vbCrLf & DaYuNP_out_read(0)
                        Else
                            BaziChart.TextA = BaziChart.TextA & "此命局为" & liangText & "两" & vbCrLf & DaYuNP_out_read(0)
                        End If
                        BaziChart.TextB = DaYuNP_out_read(0)
                    End If
                    If Len(totalWeight) = 1 Then
                        BaziChart.TextA = BaziChart.TextA & "此命局为" & liangText & "两：" & vbCrLf & DaYuNP_out_read(0)
                        BaziChart.TextB = DaYuNP_out_read(0)
                    End If
                End While
                DaYuNP_out_read.Close()
            Catch DaYuNP_ErrorMsg As Exception
                ' A failed lookup only shows the message; TextA keeps its heading and still
                ' receives the closing line breaks below.
                MsgBox(DaYuNP_ErrorMsg.Message)
            End Try

        Finally
            If Not DaYuNP_out_open Is Nothing Then
                DirectCast(DaYuNP_out_open, IDisposable).Dispose()
            End If
        End Try

        BaziChart.TextA = BaziChart.TextA & vbCrLf & vbCrLf

    End Sub
    '-----阅读指定篇名的内容-----------------------------------------------------------------------

    Sub ShowTextbookContent(ByRef windowTitle As String, ByRef chapterName As String)
        ' Loads the Content column of the textbook row whose Name equals chapterName and shows it
        ' in a new, non-modal window titled windowTitle. The content stays empty when no row
        ' matches or the query fails, and if several rows match the last one read is shown.
        Dim content As String = ""
        Dim textWindow As New frmNewWindow

        Dim connectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseSetup.DatabasePath & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        Dim sql As String = "SELECT Content from textbook WHERE Name = ? "
        Using connection1 As OleDbConnection = New OleDbConnection(connectionString)
            Dim command1 As OleDbCommand = New OleDbCommand(sql, connection1)
            command1.Parameters.AddWithValue("", chapterName)
            Try
                connection1.Open()
                Dim reader1 As OleDbDataReader = command1.ExecuteReader()
                While reader1.Read()
                    content = reader1(0)
                End While
                reader1.Close()
            Catch error1 As Exception
                MsgBox(error1.Message)
            End Try
        End Using
        ' The window is filled and shown only after the connection block has closed, so it opens
        ' even when the query failed.
        textWindow.Text = windowTitle
        textWindow.Editor.Text = content & vbCrLf
        textWindow.Show()


    End Sub

End Module
