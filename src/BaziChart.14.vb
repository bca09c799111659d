Partial Module BaziChart

    ''' <summary>
    ''' Adds up the digits of a number until one digit (1 to 9) is left, and reads that digit.
    ''' For example 789 gives 24 and then 6.
    ''' </summary>
    Private Function GetNumberReading(ByVal number As Integer) As String
        Dim readings() As String = {"", "独立进取，有领导之才。", "温和善合作，重感情。", "聪慧善表达，富创意。", "踏实稳重，勤恳守成。", "好动爱自由，一生多变化。", "重责任，顾家有爱心。", "善思考，喜探求真理。", "有魄力，利求财掌权。", "博爱理想，乐于助人。"}
        Dim digitSum As Integer
        Do While number > 9
            digitSum = 0
            Do While number > 0
                digitSum = digitSum + number Mod 10
                number = number \ 10
            Loop
            number = digitSum
        Loop
        Return "化为" & ChineseDigits(number) & "，" & readings(number)
    End Function

    Public Function GetSolarBirthdayReading(ByRef solarDay As Short) As String
        Return solarDay & "日生人，" & GetNumberReading(solarDay)
    End Function

    ''' <summary>
    ''' 数字命运 from the digits of the true-solar birth date.
    ''' </summary>
    Public Sub BuildTiesuanText()
        Dim dateNumber As Integer = CInt(TrueSolarYear & TrueSolarMonth & TrueSolarDay)
        HighlightText = "数字命运：" & vbCrLf & "　　" & TrueSolarYear & "年" & TrueSolarMonth & "月" & TrueSolarDay & "日出生，生日数字相加" & GetNumberReading(dateNumber) & vbCrLf
    End Sub

    Public Sub BuildHolisticNumberText(ByRef holisticNumber As Short)
        TextJ = GetNumberReading(holisticNumber)
    End Sub

    ''' <summary>
    ''' Counts the yang characters among the eight; stem and branch of a pillar share their
    ''' polarity, so the count is even.
    ''' </summary>
    Public Sub BuildYinYangText()
        Dim yangCount As Short = 0
        For index As Short = 1 To 7 Step 2
            If LifeStageCalculator.GetStemPolarity(PillarNames(index)) = "阳" Then yangCount = yangCount + 1
            If LifeStageCalculator.GetBranchPolarity(PillarNames(index + 1)) = "阳" Then yangCount = yangCount + 1
        Next
        TextI = "八字阴阳：阳" & yangCount & "个，阴" & (8 - yangCount) & "个，"
        If yangCount = 8 Then TextI = TextI & "四柱纯阳，性情刚烈。"
        If yangCount > 4 And yangCount < 8 Then TextI = TextI & "阳多于阴，性情偏刚。"
        If yangCount = 4 Then TextI = TextI & "阴阳相当，刚柔相济。"
        If yangCount < 4 And yangCount > 0 Then TextI = TextI & "阴多于阳，性情偏柔。"
        If yangCount = 0 Then TextI = TextI & "四柱纯阴，性情柔静。"
    End Sub

    ''' <summary>
    ''' 法秤数: the bone weight of the year pillar, lunar month, lunar day and hour branch on the
    ''' 称骨 tables, in 钱 (4.2 两 gives 42).
    ''' </summary>
    Public Sub PrepareScaleNumber()
        ListIndexA = (JiaziWeights(GetCycleIndex(PillarNames(1) & PillarNames(2))) + MonthWeights(LunarBirthMonth) + DayWeights(LunarBirthDay) + HourWeights(GetBranchIndex(PillarNames(8)))) * 10
    End Sub

    ''' <summary>
    ''' The Chenggu text of the weight into ListTextA ("" when the table has none).
    ''' CalculateBoneWeightFortune sums the same weight from the chart and leaves its text in TextB.
    ''' </summary>
    Public Sub ComputeScaleNumber(ByRef scaleNumber As Short)
        LunarCalendarCalculator.CalculateBoneWeightFortune()
        ListTextA = TextB
    End Sub

    ''' <summary>
    ''' 加入客户资料: appends the chart's entry to ClientDataFile as one line in the client-data
    ''' format that frmClientHelp describes, "姓名：历 年 月 日 时 分 性别", with the leap flag last for a
    ''' lunar entry.
    ''' </summary>
    Public Sub cmdZhell()
        Dim entry As String = Trim(frmMain.GetInputTextBox().Text) & "：" & IIf(CalendarTypeText = "阳", 1, 0) & " " & EnteredYear & " " & EnteredMonth & " " & EnteredDay & " " & BirthData.BirthHour & " " & BirthData.BirthMinute & " " & IIf(Gender2 = "男", 1, 0)
        If CalendarTypeText = "阴" Then entry = entry & " " & IIf(LeapMonthText = "是", 1, 0)
        System.IO.File.AppendAllText(ClientDataFile, entry & vbCrLf)
    End Sub

End Module
