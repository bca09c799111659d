Partial Module BaZiPatternDeterminer
    Public BranchTally(5) As Short, PillarWeights(5) As Short, PillarIndex As Short
    Public HourLabel, YearLabel, MonthLabel, DayLabel, TimeLabel As String
    Public ElementText As String
    Public Const LimitFourteen As Short = 14, LimitEleven As Short = 11, LimitEight As Short = 8, LimitSix As Short = 6, LimitFour As Short = 4, Limit As Short = 3
    Public IsPillarFlag0, IsPillarFlag1, IsPillarFlag2, IsPillarFlag3, IsPillarFlag4, IsPillarFlag5, IsPillarFlag6, _
    IsPillarFlag7, IsPillarFlag8, IsPillarFlag9, IsPillarFlag10, IsPillarFlag11, IsPillarFlag12, HasTransformation, IsPillarFlag14, _
    IsPillarFlag15, IsPillarFlag16, IsPillarFlag17, IsPillarFlag18, IsPillarFlag19, IsPillarFlag20, IsPillarFlag21 As Boolean

    Public Sub ResetState()
        Dim index As Short
        ' Only slots 1 to 5 are cleared, so BranchTally slot 0 keeps its value.
        For index = 1 To 5
            BranchTally(index) = 0
        Next
        HourLabel = ""
        YearLabel = ""
        MonthLabel = ""
        DayLabel = ""
    End Sub

    Public Sub InitializeAll()
        ' Reset runs first so the steps below start from zeroed tallies and empty labels.
        ' TimeLabel and ElementText are not cleared.
        ResetState()
        Call ApplyBranchStats()
        Call smethod_9()
        Call smethod_4()
        Call smethod_5()
    End Sub

    Function GetPillarName(ByRef pillarNumber As Short) As String
        ' Odd numbers give stems and even numbers give branches, from year to hour. Any number
        ' outside 1 to 8 returns an empty string.
        GetPillarName = ""
        If pillarNumber = 1 Then GetPillarName = "年干"
        If pillarNumber = 2 Then GetPillarName = "年支"
        If pillarNumber = 3 Then GetPillarName = "月干"
        If pillarNumber = 4 Then GetPillarName = "月支"
        If pillarNumber = 5 Then GetPillarName = "日干"
        If pillarNumber = 6 Then GetPillarName = "日支"
        If pillarNumber = 7 Then GetPillarName = "时干"
        If pillarNumber = 8 Then GetPillarName = "时支"
    End Function
End Module
