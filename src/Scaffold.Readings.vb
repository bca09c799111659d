' SCAFFOLD (temporary): declarations only, so that the whole program compiles while the day-pillar readings and the report subs are written.
Partial Module CareerReportBuilder
    Public Sub BuildMeaningText()
    End Sub
    Public Sub AppendOfficialNotes()
    End Sub
    Public Sub AppendMoreRemarks()
    End Sub
    Public Sub AppendFinalRemarks()
    End Sub
End Module
Partial Module FortuneReportBuilder
    Public Sub DescribeLuckStem(ByRef a As String, ByRef b As String)
    End Sub
    Public Sub DescribeLuckBranch(ByRef a As String, ByRef b As String)
    End Sub
End Module
Partial Module DayPillarReadings
    Public Sub BuildDayHourReading()
    End Sub
    Public Sub AppendClosingReadings()
    End Sub
End Module
Partial Module MarriageFortune
    Public Sub LovePerson()
    End Sub
End Module
