Partial Module MarriageFortune
    ''' <summary>
    ''' Appends one numbered note to SectionFour naming where the spouse star stands: 财 (正财 or
    ''' 偏财) for a man, 官 (正官 or 七杀) for a woman, looked for on the year, month and hour stems
    ''' (ColumnLabels 0 to 2) and the day branch's main hidden stem (PillarStems(2, 1)). NoteCount
    ''' carries on from the notes before it. Gender2 other than 男 or 女 adds nothing.
    ''' </summary>
    Public Sub LovePerson()
        Dim starName, places, firstCode, secondCode As String
        Dim i As Short
        Dim placeNames() As String = {"年干", "月干", "时干"}
        starName = "" : places = "" : firstCode = "" : secondCode = ""
        If BaziChart.Gender2 = "男" Then starName = "男命以财星为妻星" : firstCode = "才" : secondCode = "财"
        If BaziChart.Gender2 = "女" Then starName = "女命以官星为夫星" : firstCode = "官" : secondCode = "杀"
        For i = 0 To 2
            If LifeStageCalculator.ColumnLabels(i) = firstCode Or LifeStageCalculator.ColumnLabels(i) = secondCode Then places = places & "、" & placeNames(i)
        Next
        If LifeStageCalculator.PillarStems(2, 1) = firstCode Or LifeStageCalculator.PillarStems(2, 1) = secondCode Then places = places & "、日支"
        If Len(starName) <> 0 Then
            NoteCount += 1
            If Len(places) = 0 Then
                SectionFour &= "　　" & NoteCount & "、" & starName & "，四柱天干与日支都不见，配偶缘分较薄。" & vbCrLf
            Else
                SectionFour &= "　　" & NoteCount & "、" & starName & "，见于" & Mid(places, 2) & "。" & vbCrLf
            End If
        End If
    End Sub
End Module
