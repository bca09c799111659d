' Initialize empties BaziChart.TextD, then runs ten reading routines one after another in a fixed
' order.
Partial Module DayPillarReadings
    Public PendingText As String

    Public Sub Initialize()
        ' Cleared first, so any text from an earlier Initialize call is gone before the routines
        ' run.
        BaziChart.TextD = ""
        AppendDayPillarReadings()
        AppendDayHourReadings()
        BuildDayHourReading()
        ComposeHourReadings()
        BuildDayPillarReadings()
        AddDayHourReadings()
        ApplyDayHourRules()
        BuildReadings()
        BuildHourReading()
        AppendClosingReadings()
    End Sub

End Module
