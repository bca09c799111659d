Partial Module CareerReportBuilder
    ''' <summary>
    ''' Sets SecondaryText to the 一掌经 reading. The twelve palm stars stand on the twelve branches,
    ''' 天贵 on 子 through 天寿 on 亥. The year star is the one on the year branch. From it the lunar
    ''' month BaziChart.LunarBirthMonth is counted with the first month on the year star, from the month
    ''' star the lunar day LunarBirthDay, and from the day star the hour with 子 on the day star. A man
    ''' counts forward and a woman backward. The four stars read for the early years, youth, middle
    ''' age and old age.
    ''' </summary>
    Public Sub BuildMeaningText()
        Dim starNames() As String = {"天贵星", "天厄星", "天权星", "天破星", "天奸星", "天文星", "天福星", "天驿星", "天孤星", "天刃星", "天艺星", "天寿星"}
        Dim starTexts() As String = {"主聪明尊贵，心性慈善，得贵人扶持，衣食丰足。", "主多灾多难，早年辛劳，离祖方吉，先难后易。", "主有权柄，为人刚强，有领导之能，易得名位。", "主破耗，离祖别宗，作事先成后败，宜守不宜攻。", "主心思机巧，足智多谋，善于经营，宜防小人是非。", "主聪明文秀，利于读书求名，多得文职。", "主福禄丰足，一生衣食无忧，心宽体胖。", "主奔波走动，离乡发展，出外有利。", "主孤独清高，六亲缘薄，宜修身养性。", "主性刚果断，好胜心强，宜防刑伤与血光。", "主多才多艺，心灵手巧，可凭技艺成家。", "主心性温良，福寿绵长，晚景安康。"}
        Dim placeNames() As String = {"年上", "月上", "日上", "时上"}
        Dim placeTexts() As String = {"主初年与祖业", "主青年与兄弟", "主中年与本身", "主晚年与子女"}
        Dim steps() As Short = {BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) - 1S, BaziChart.LunarBirthMonth - 1S, BaziChart.LunarBirthDay - 1S, BaziChart.GetBranchIndex(BaziChart.PillarNames(8)) - 1S}
        Dim direction As Short
        Dim position As Short
        Dim i As Short
        direction = 1
        If BaziChart.Gender2 = "女" Then direction = -1
        ' The year star sits on the year branch whatever the sex; only the three counts after it
        ' turn with direction. The double Mod keeps position in 0 to 11 on a backward count.
        position = steps(0)
        SecondaryText = "一掌经论命：" & vbCrLf
        For i = 0 To 3
            If i > 0 Then position = position + direction * steps(i)
            position = ((position Mod 12) + 12) Mod 12
            SecondaryText = SecondaryText & "　　" & placeNames(i) & starNames(position) & "（" & placeTexts(i) & "）：" & starTexts(position) & vbCrLf
        Next
    End Sub
End Module
