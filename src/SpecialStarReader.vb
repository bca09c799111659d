''' <summary>
''' The stars that the day stem, the month branch and the hour branch carry in this chart, one
''' line each, or "" when a position carries none.
''' </summary>
Module SpecialStarReader
    Private Function BuildStarLine(ByVal position As String, ByVal name As String, ByVal stars As String) As String
        If Len(stars) = 0 Then Return ""
        Return position & name & "：" & stars & vbCrLf
    End Function

    Public Function GetDayStarText(ByRef dayStem As String) As String
        Return BuildStarLine("日干", dayStem, BaziChart.GetVirtueStars(dayStem))
    End Function

    Public Function GetMonthStarText(ByRef monthBranch As String) As String
        Return BuildStarLine("月支", monthBranch, BaziChart.GetBranchStars(monthBranch))
    End Function

    Public Function GetHourStarText(ByRef hourBranch As String) As String
        Return BuildStarLine("时支", hourBranch, BaziChart.GetBranchStars(hourBranch))
    End Function
End Module
