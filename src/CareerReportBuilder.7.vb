Partial Module CareerReportBuilder
    ''' <summary>
    ''' Appends the numbered remarks on the officer star to PrimaryText, numbered on from
    ''' _retryCount like the rules before it. TenGodInStems(1) is 正官, (2) 七杀 and (3) 伤官 in the
    ''' stems, and SpareFlag13 is set when 正官 is a favourable god.
    ''' </summary>
    Public Sub AppendOfficialNotes()
        If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(2) Then
            _retryCount += 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、官杀混杂，仕途多变，去官留杀或去杀留官方能显达。" & vbCrLf
        End If
        If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(3) Then
            _retryCount += 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、伤官见官，在职多口舌是非，宜防上司不和。" & vbCrLf
        End If
        If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.SpareFlag13 And Not FourPillarsChart.TenGodInStems(2) And Not FourPillarsChart.TenGodInStems(3) Then
            _retryCount += 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、正官透干为喜，不杂不伤，仕途顺遂，易得上司提携。" & vbCrLf
        End If
    End Sub

    ''' <summary>
    ''' Appends one numbered remark naming the directions of the favourable elements, where work
    ''' away from home goes best. SpareFlag23 to 27 mark 金, 木, 水, 火 and 土 as favourable. With
    ''' no favourable element set, nothing is added.
    ''' </summary>
    Public Sub AppendMoreRemarks()
        Dim directions As String = ""
        If FourPillarsChart.SpareFlag23 Then directions = directions & "、西方"
        If FourPillarsChart.SpareFlag24 Then directions = directions & "、东方"
        If FourPillarsChart.SpareFlag25 Then directions = directions & "、北方"
        If FourPillarsChart.SpareFlag26 Then directions = directions & "、南方"
        If FourPillarsChart.SpareFlag27 Then directions = directions & "、中部或本地"
        If Len(directions) <> 0 Then
            _retryCount += 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、谋职创业宜往喜用神方位发展：" & Mid(directions, 2) & "。" & vbCrLf
        End If
    End Sub

    ''' <summary>
    ''' Sets TertiaryText, which AppendFortuneRemarks puts after the numbered list, to the trades of
    ''' the favourable elements. It is set afresh on every call, so a second report does not repeat
    ''' the first one's note. With no favourable element set, it is empty.
    ''' </summary>
    Public Sub AppendFinalRemarks()
        TertiaryText = ""
        If FourPillarsChart.SpareFlag23 Then TertiaryText = TertiaryText & "　　喜金：宜金融、五金、机械、汽车、珠宝、法律、军警等行业。" & vbCrLf
        If FourPillarsChart.SpareFlag24 Then TertiaryText = TertiaryText & "　　喜木：宜文化、教育、出版、木材、园林、医药、服装等行业。" & vbCrLf
        If FourPillarsChart.SpareFlag25 Then TertiaryText = TertiaryText & "　　喜水：宜贸易、运输、航海、水产、旅游、传媒、物流等行业。" & vbCrLf
        If FourPillarsChart.SpareFlag26 Then TertiaryText = TertiaryText & "　　喜火：宜电力、电子、能源、餐饮、化工、演艺、照明等行业。" & vbCrLf
        If FourPillarsChart.SpareFlag27 Then TertiaryText = TertiaryText & "　　喜土：宜房地产、建筑、农业、矿产、陶瓷、仓储、中介等行业。" & vbCrLf
        If Len(TertiaryText) <> 0 Then TertiaryText = "　　就业趋向（按喜用五行）：" & vbCrLf & TertiaryText
    End Sub
End Module
