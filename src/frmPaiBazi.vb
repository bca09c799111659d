' Collects a birth date and time in either the solar (阳) or lunar (阴) calendar, checks each field,
' and shows the resulting eight pillar names in ResultBox. CalculateBazi parses the boxes straight
' into shared BaziChart fields. A lunar date is first turned into a solar date through
' LunarCalendarCalculator.AdvanceLunarMonth, whose result is read back from BirthData.
' BuildSolarTermInfo, ComputeGanzhi and ComputeMonthStem then run in that order, and PillarNames
' is read last. On load, FillInputLists sets every box to the current moment and the calculation
' runs at once, so the form opens showing a chart.
Partial Friend Class frmPaiBazi
    Inherits System.Windows.Forms.Form
    Private inputText As String
    ''' <summary>
    ''' Set to 1 by whichever check fails first and reset to 0 at the start of each calculation; a
    ''' value of 0 after a run means every check passed.
    ''' </summary>
    Private inputError As Short
    ''' <summary>
    ''' Becomes "闰" when the leap flag is 是 and empty when it is 否; it is assigned only after every
    ''' check has passed, so a failed run keeps the previous value.
    ''' </summary>
    Private leapPrefix As String
    ''' <summary>
    ''' The checks are nested so the first failure stops all later ones; each failure shows a
    ''' message, usually turns its box red and sets inputError. For example, year 1990 with month 13
    ''' passes the year check, then stops at the month check with MonthBox red.
    ''' </summary>
    Private Sub CalculateBazi()
        inputError = 0
        ' IsBuildAborted is this computation's abort flag too; a failed build in the main window
        ' leaves it set.
        BaziChart.IsBuildAborted = False
        ' All boxes go back to black first, so only the field that fails on this run is shown red.
        Me.CalendarTypeBox.ForeColor = System.Drawing.Color.Black
        Me.YearBox.ForeColor = System.Drawing.Color.Black
        Me.MonthBox.ForeColor = System.Drawing.Color.Black
        Me.DayBox.ForeColor = System.Drawing.Color.Black
        Me.HourBox.ForeColor = System.Drawing.Color.Black
        Me.MinuteBox.ForeColor = System.Drawing.Color.Black
        Me.LeapMonthBox.ForeColor = System.Drawing.Color.Black
        ' The trimmed text is written back into each box, so the box shows what was parsed and
        ' surrounding spaces never make TryParse fail.
        Me.YearBox.Text = Trim(Me.YearBox.Text)
        Me.MonthBox.Text = Trim(Me.MonthBox.Text)
        Me.DayBox.Text = Trim(Me.DayBox.Text)
        Me.HourBox.Text = Trim(Me.HourBox.Text)
        Me.MinuteBox.Text = Trim(Me.MinuteBox.Text)
        Err.Clear()
        ' TryParse writes directly into the BaziChart field and leaves 0 on failure; text such as
        ' "40000" is outside the Short range and gets the same "too large or not a number" message
        ' as letters. Hour and minute go straight into TrueSolarHour and TrueSolarMinute for both
        ' calendars.
        If Not Short.TryParse(Me.YearBox.Text, BaziChart.EnteredYear) Then
            MsgBox("年份输入太大或不是数字！", , vbNullString)
            inputError = 1
        Else
            Err.Clear()
            If Not Short.TryParse(Me.MonthBox.Text, BaziChart.EnteredMonth) Then
                MsgBox("月份输入太大或不是数字！", , vbNullString)
                inputError = 1
            Else
                Err.Clear()
                If Not Short.TryParse(Me.DayBox.Text, BaziChart.EnteredDay) Then
                    MsgBox("日期输入太大或不是数字！", , vbNullString)
                    inputError = 1
                Else
                    Err.Clear()
                    If Not Short.TryParse(Me.HourBox.Text, BaziChart.TrueSolarHour) Then
                        MsgBox("小时输入太大或不是数字！", , vbNullString)
                        inputError = 1
                    Else
                        Err.Clear()
                        If Not Short.TryParse(Me.MinuteBox.Text, BaziChart.TrueSolarMinute) Then
                            MsgBox("分钟输入太大或不是数字！", , vbNullString)
                            inputError = 1
                        Else
                            ' Calendar and leap texts are copied before the range checks and later
                            ' compared as exact strings, so any other text typed into these boxes
                            ' is rejected below.
                            BaziChart.CalendarTypeText = Me.CalendarTypeBox.Text
                            BaziChart.LeapMonthText = Me.LeapMonthBox.Text
                            ' The range 1882 to 2060 matches the year list in FillInputLists: 1882
                            ' + 0 through 1882 + 178.
                            If ((BaziChart.EnteredYear < 1882) Or (BaziChart.EnteredYear > 2060)) Then
                                Me.YearBox.ForeColor = System.Drawing.Color.Red
                                Dim answer As Short = CShort(MsgBox("年必须是1882至2060之间", 0, "年不对"))
                                inputError = 1
                            Else
                                If ((BaziChart.EnteredMonth < 1) Or (BaziChart.EnteredMonth > 12)) Then
                                    Me.MonthBox.ForeColor = System.Drawing.Color.Red
                                    Dim answer As Short = CShort(MsgBox("月份必须是1至12", 0, "月份不对"))
                                    inputError = 1
                                Else
                                    ' Only 1 to 31 is checked here; whether the day exists in its
                                    ' month is tested by the DateTime construction below.
                                    If ((BaziChart.EnteredDay < 1) Or (BaziChart.EnteredDay > 31)) Then
                                        Me.DayBox.ForeColor = System.Drawing.Color.Red
                                        Dim answer As Short = CShort(MsgBox("日期必须是1至31", 0, "日期不对"))
                                        inputError = 1
                                    Else
                                        If ((BaziChart.TrueSolarHour < 0) Or (BaziChart.TrueSolarHour > 23)) Then
                                            Me.HourBox.ForeColor = System.Drawing.Color.Red
                                            Dim answer As Short = CShort(MsgBox("小时必须是0至23", 0, "小时不对"))
                                            inputError = 1
                                        Else
                                            If ((BaziChart.TrueSolarMinute < 0) Or (BaziChart.TrueSolarMinute > 59)) Then
                                                Me.MinuteBox.ForeColor = System.Drawing.Color.Red
                                                Dim answer As Short = CShort(MsgBox("分钟必须是1至60", 0, "分钟不对"))
                                                inputError = 1
                                            Else
                                                If ((BaziChart.CalendarTypeText <> "阳") And (BaziChart.CalendarTypeText <> "阴")) Then
                                                    Me.CalendarTypeBox.ForeColor = System.Drawing.Color.Red
                                                    Dim answer As Short = CShort(MsgBox("阳、阴历必须是阳或阴", 0, "阳、阴历不对"))
                                                    inputError = 1
                                                Else
                                                    If ((BaziChart.LeapMonthText <> "是") And (BaziChart.LeapMonthText <> "否")) Then
                                                        Me.LeapMonthBox.ForeColor = System.Drawing.Color.Red
                                                        Dim answer As Short = CShort(MsgBox("闰月必须是是或否", 0, "闰月不对"))
                                                        inputError = 1
                                                    Else
                                                        ' A solar entry marked as a leap month is not
                                                        ' rejected: the flag is changed to 否, both in
                                                        ' BaziChart and in the box, a notice is shown, and
                                                        ' the calculation continues.
                                                        If ((BaziChart.CalendarTypeText = "阳") And (BaziChart.LeapMonthText = "是")) Then
                                                            BaziChart.LeapMonthText = "否"
                                                            Dim answer As Short = CShort(MsgBox("如果选择按阳历输入，则闰月标志应为否", 0, "闰月标志不对"))
                                                            Me.LeapMonthBox.Text = "否"
                                                        End If
                                                        Err.Number = 0
                                                        Dim checkDate As DateTime
                                                        Try
                                                            ' The DateTime constructor throws for a day past the
                                                            ' end of its month, for example 2023-02-30. A
                                                            ' failure rejects only a solar date; a lunar date
                                                            ' goes on to the lunar conversion.
                                                            checkDate = New DateTime(CType(BaziChart.EnteredYear, Integer), CType(BaziChart.EnteredMonth, Integer), CType(BaziChart.EnteredDay, Integer), 12, 14, 0)
                                                        Catch ex As Exception
                                                            ' This Return leaves before the cursor line at the
                                                            ' end of the method.
                                                            If (BaziChart.CalendarTypeText = "阳") Then
                                                                MessageBox.Show("日期不对，请重新输入。")
                                                                inputError = 1
                                                                Return
                                                            End If
                                                        End Try
                                                        If ((BaziChart.CalendarTypeText = "阳") And (Err.Number <> 0)) Then
                                                            Me.CalendarTypeBox.ForeColor = System.Drawing.Color.Red
                                                            Me.YearBox.ForeColor = System.Drawing.Color.Red
                                                            Dim answer As Short = CShort(MsgBox("请检查月日是否正确", 0, "日期不对"))
                                                            inputError = 1
                                                        Else
                                                            If (BaziChart.CalendarTypeText = "阳") Then
                                                                ' BuildSolarTermInfo always reads TrueSolarYear,
                                                                ' TrueSolarMonth and TrueSolarDay. This solar branch
                                                                ' assigns them from the parsed year, month and day;
                                                                ' the lunar branch from the solar date it finds.
                                                                BaziChart.TrueSolarYear = BaziChart.EnteredYear
                                                                BaziChart.TrueSolarMonth = BaziChart.EnteredMonth
                                                                BaziChart.TrueSolarDay = BaziChart.EnteredDay
                                                            End If
                                                            If (BaziChart.CalendarTypeText = "阴") Then
                                                                ' The solar date is read from BirthData right after
                                                                ' this call, so the conversion has to come before
                                                                ' the TrueSolar fields are assigned.
                                                                LunarCalendarCalculator.AdvanceLunarMonth(BaziChart.EnteredYear, BaziChart.EnteredMonth, BaziChart.EnteredDay)
                                                                BaziChart.TrueSolarYear = BirthData.SolarYear
                                                                BaziChart.TrueSolarMonth = BirthData.SolarMonth
                                                                BaziChart.TrueSolarDay = BirthData.SolarDay
                                                                ' While IsPrinting is set, the leap box is put back
                                                                ' to 否 after a lunar conversion; ConfirmButton_Click
                                                                ' does the same after every run that is not aborted.
                                                                If BaziChart.IsPrinting Then
                                                                    Me.LeapMonthBox.Text = "否"
                                                                End If
                                                                ' IsBuildAborted is tested after the lunar
                                                                ' conversion and again after BuildSolarTermInfo;
                                                                ' clearing ResultBox stops a chart from an earlier
                                                                ' run from staying on screen.
                                                                If BaziChart.IsBuildAborted Then
                                                                    Me.ResultBox.Text = ""
                                                                    Return
                                                                End If
                                                            End If
                                                            ' The hour and minute are passed along with the
                                                            ' solar date, so for both calendars the time of day
                                                            ' reaches the solar term step unchanged.
                                                            LunarCalendarCalculator.BuildSolarTermInfo(BaziChart.TrueSolarYear, BaziChart.TrueSolarMonth, BaziChart.TrueSolarDay, BaziChart.TrueSolarHour, BaziChart.TrueSolarMinute)
                                                            If BaziChart.IsBuildAborted Then
                                                                Me.ResultBox.Text = ""
                                                                Return
                                                            End If
                                                            ' ResultBox is filled from PillarNames only after
                                                            ' these two calls, so they must run first.
                                                            BaziChart.ComputeGanzhi(BaziChart.TrueSolarYear, BaziChart.TrueSolarMonth, BaziChart.TrueSolarDay, BaziChart.TrueSolarHour)
                                                            BaziChart.ComputeMonthStem(BaziChart.TrueSolarHour)
                                                            If (BaziChart.LeapMonthText = "是") Then
                                                                leapPrefix = "闰"
                                                            End If
                                                            If (BaziChart.LeapMonthText = "否") Then
                                                                leapPrefix = ""
                                                            End If
                                                            Me.ResultBox.Text = BaziChart.PillarNames(1) + BaziChart.PillarNames(2) + "　" + BaziChart.PillarNames(3) + BaziChart.PillarNames(4) + "　" + BaziChart.PillarNames(5) + BaziChart.PillarNames(6) + "　" + BaziChart.PillarNames(7) + BaziChart.PillarNames(8)
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' Reached after any validation failure or a full run, but not after the early Returns
        ' above.
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub ConfirmButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfirmButton.Click
        Call Me.CalculateBazi()
        ' This runs after every calculation, including failed ones, unless IsBuildAborted is set.
        If Not BaziChart.IsBuildAborted Then
            If BaziChart.IsPrinting Then
                Me.LeapMonthBox.Text = "否"
            End If
        End If
    End Sub
    Private Sub ExitButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' FillInputLists must run first because it also sets each box's text to the current date and
    ''' time, which CalculateBazi then parses.
    ''' </summary>
    Private Sub frmPaiBazi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call FillInputLists()
        Call Me.CalculateBazi()
    End Sub
    ''' <summary>
    ''' Rebuilds each drop-down list from scratch and sets default texts that pass every check in
    ''' CalculateBazi: the solar calendar, no leap month and the current date and time.
    ''' </summary>
    Private Sub FillInputLists()
        ' Clearing first keeps items from doubling if this method runs more than once on the same
        ' form.
        Me.CalendarTypeBox.Items.Clear()
        Me.YearBox.Items.Clear()
        Me.MonthBox.Items.Clear()
        Me.DayBox.Items.Clear()
        Me.HourBox.Items.Clear()
        Me.MinuteBox.Items.Clear()
        Me.LeapMonthBox.Items.Clear()

        ' Do…Loop While runs the body before testing, so index runs 0 through 178 and adds 179
        ' years, from 1882 to 2060.
        Dim index As Short = 0
        Do
            Me.YearBox.Items.Add(1882 + index)
            index = CType((index + 1), Short)
        Loop While (index <= 178)
        index = 0
        Do
            ' Months are listed as 1 to 12 and days as 1 to 31; hours (0 to 23) and minutes (0 to
            ' 59) below start at 0 and are added as index itself.
            Me.MonthBox.Items.Add(1 + index)
            index = CType((index + 1), Short)
        Loop While (index <= 11)
        index = 0
        Do
            Me.DayBox.Items.Add(1 + index)
            index = CType((index + 1), Short)
        Loop While (index <= 30)
        index = 0
        Do
            Me.HourBox.Items.Add(index)
            index = CType((index + 1), Short)
        Loop While (index <= 23)
        index = 0
        Do
            Me.MinuteBox.Items.Add(index)
            index = CType((index + 1), Short)
        Loop While (index <= 59)
        Me.CalendarTypeBox.Items.Add("阳")
        Me.CalendarTypeBox.Items.Add("阴")
        Me.LeapMonthBox.Items.Add("否")
        Me.LeapMonthBox.Items.Add("是")
        Me.CalendarTypeBox.Text = "阳"
        ' The current time is read separately for each field, so a run just before midnight can
        ' mix parts of two days; day 31 would still pass the checks.
        Me.YearBox.Text = CStr(Year(Now))
        Me.MonthBox.Text = CStr(Month(Now))
        Me.DayBox.Text = CStr(DateAndTime.Day(Now))
        Me.HourBox.Text = CStr(Hour(Now))
        Me.MinuteBox.Text = CStr(Minute(Now))
        Me.LeapMonthBox.Text = "否"
    End Sub
End Class
