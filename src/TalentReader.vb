''' <summary>
''' 九、后天补救: what the favourable elements (BaZiPatternDeterminer.BuildElementText, from the
''' FourPillarsChart element flags) call for in colour, direction, numbers and crystals.
''' </summary>
Module TalentReader
    ''' <summary>
    ''' Rebuilt on every call of BuildReading: the heading assignment below replaces any earlier
    ''' text.
    ''' </summary>
    Public ReadingText As String

    Public Sub BuildReading()
        ' One entry per element in the order 木金水火土 of ElementText.
        Dim colourNames() As String = {"青绿色", "白色、金色", "黑色、蓝色", "红色、紫色", "黄色、咖啡色"}
        Dim directionNames() As String = {"东方", "西方", "北方", "南方", "中央及本地"}
        Dim luckyNumbers() As String = {"3、8", "4、9", "1、6", "2、7", "5、10"}
        Dim crystalNames() As String = {
            "绿发（木）、绿兔毛（木）、绿碧玺（木）、绿石榴石（木）、绿幽灵（木）、橄榄石（木）、绿松石（木）",
            "金发晶（金）、银发（金）、白兔毛发晶（金）、茶金发（金）、白水晶（金）、白幽灵（金）、月亮石（金）、太阳石（金）",
            "黑发晶（水）、黑色碧玺（水）、黑曜石（水）、黑陨石（水）、海蓝宝（水）、青金石（水）、蓝玉髓（水）、蓝色碧玺（水）",
            "红发（火）、玫瑰碧玺（火）、石榴石（火）、红纹（火）、紫水晶（火）、紫/红玉髓/紫玛瑙（火）、紫龙晶（火）、茶水晶（烟晶）——灵性开发（火）、红幽灵（火）",
            "黄兔毛发晶（土）、黄碧玺（土）、黄水晶（土）、玫瑰晶(粉晶)（土）、紫黄晶（土）"}
        Dim colours, directions, numbers, crystals As String
        Dim slot As Integer
        ReadingText = "九、后天补救：（种十里名花何如种德，修万间大厦难比修身。改运要改心，行运要行动！）" & vbNewLine
        BaZiPatternDeterminer.BuildElementText()
        ' With no favourable elements, the reading stops after the heading line.
        If Len(BaZiPatternDeterminer.ElementText) = 0 Then Exit Sub
        For index As Integer = 1 To Len(BaZiPatternDeterminer.ElementText)
            ' slot is the zero-based position in 木金水火土, so all four arrays must keep that order;
            ' for 火, InStr returns 4 and slot is 3, which picks 红色、紫色.
            slot = InStr("木金水火土", Mid(BaZiPatternDeterminer.ElementText, index, 1)) - 1
            ' Each value gets a leading 、 so the Mid(…, 2) calls below strip only the first one;
            ' 木火 builds 、青绿色、红色、紫色 and prints 青绿色、红色、紫色.
            colours &= "、" & colourNames(slot) : directions &= "、" & directionNames(slot) : numbers &= "、" & luckyNumbers(slot) : crystals &= "、" & crystalNames(slot)
        Next
        ReadingText &= "　　1、八字喜用五行为" & BaZiPatternDeterminer.ElementText & "，宜多亲近喜用之物。" & vbNewLine
        ReadingText &= "　　2、颜色：衣着居室宜用" & Mid(colours, 2) & "。" & vbNewLine
        ReadingText &= "　　3、方位：宜向" & Mid(directions, 2) & "发展。" & vbNewLine
        ReadingText &= "　　4、数字：吉数为" & Mid(numbers, 2) & "。" & vbNewLine
        ReadingText &= "　　您适合配带的水晶：" & Mid(crystals, 2) & "。" & vbNewLine
    End Sub
End Module
