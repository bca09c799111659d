' Applies colour and font highlighting to known sections of the report shown in the print control,
' then saves the whole formatted content as RTF to bazi.rtf in the application directory. Every
' step finds the first occurrence of a search string in the control's Text with a binary InStr,
' turns the 1-based hit into a selection, and sets SelectionColor and sometimes SelectionFont; a
' string that is absent is skipped. Search strings are either fixed labels or values read from
' BaziChart, StarRules, BaZiPatternDeterminer and FortuneReportBuilder, so those values must match
' what was written into the control. Blocks run top to bottom, and a later block overwrites the
' formatting of any span it shares with an earlier one. The text itself is never changed; only
' selection and formatting state are, and the selection is cleared after the file is written.
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selection state is the only channel between steps. Each block sets SelectionStart and
    ''' SelectionLength through GetPrintControl() and then formats through it again, so all these
    ''' calls must reach the same control. Because InStr returns only the first match, text that
    ''' appears twice is highlighted once. Spans are counted in characters of the control's Text,
    ''' with each CJK character counting as one, so editing a label string means recounting any
    ''' fixed length tied to it.
    ''' </summary>
    Private Sub SaveHighlightedReport()
        Dim baseFont As Font
        Dim boldFont As Font
        Dim pos As Integer
        ' The bold font is built from whatever font the current selection has when the method
        ' starts, so bold headings keep that family and size rather than the 宋体 face that other
        ' blocks set.
        baseFont = GetPrintControl().SelectionFont
        ' A single bold Font object is created here and assigned to every bold block below.
        boldFont = New Font(baseFont, FontStyle.Bold)
        ' InStr is 1-based and returns 0 when there is no match, while SelectionStart is 0-based.
        ' That is why most blocks subtract 1: a label whose first character is the 21st of Text
        ' gives pos 21 and SelectionStart 20.
        pos = InStr(GetPrintControl().Text, "出生地区", CompareMethod.Binary)
        If pos <> 0 Then
            ' This span starts before the found label, backing up 6 characters plus the trimmed
            ' length of the input box text. With the label at pos 50 and a 2-character trimmed
            ' input, the start is 50 - 6 - 2 = 42, which is 7 characters before the label's
            ' 0-based index 49.
            GetPrintControl().SelectionStart = pos - 6 - Len(Trim(GetInputTextBox().Text))
            ' The length adds the header text length, the same trimmed input length and the
            ' constants 10 and 29. A 12-character _headerText with a 2-character input gives 12 +
            ' 10 + 2 + 29 = 53, so any change to the text laid out around the header changes what
            ' these constants must be.
            GetPrintControl().SelectionLength = Len(_headerText) + 10 + Len(Trim(GetInputTextBox().Text)) + 29
            ' Only the font is reset here, to regular 宋体 at BaziChart.DefaultScale points; the
            ' colour of this span is left as it was. Many later blocks repeat this same reset so
            ' that their span does not keep a bold or different font.
            GetPrintControl().SelectionFont = New Font("宋体", BaziChart.DefaultScale, FontStyle.Regular)
        End If
        ' The key joins the label and its full-width spaces with elements 1 and 2 of
        ' BaziChart.PillarNames. The two keys that follow use element 1 and element 7, each
        ' followed by a full-width space. All three are tried in turn, so if more than one
        ' matches, the later span and colour win where they overlap.
        pos = InStr(GetPrintControl().Text, "八字：　　　" & BaziChart.PillarNames(1) & BaziChart.PillarNames(2), CompareMethod.Binary) ''八字：　　　
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            ' The span is a fixed 34 characters from the label's first character, so a label found
            ' at pos 200 colours indices 199 through 232.
            GetPrintControl().SelectionLength = 34
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = New Font("宋体", BaziChart.DefaultScale, FontStyle.Regular)
        End If
        ' The same label followed by element 1 and a full-width space selects a wider fixed span
        ' of 58 characters.
        pos = InStr(GetPrintControl().Text, "八字：　　　" & BaziChart.PillarNames(1) & "　", CompareMethod.Binary) ''八字：　　　
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 58
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = New Font("宋体", BaziChart.DefaultScale, FontStyle.Regular)
        End If
        pos = InStr(GetPrintControl().Text, "八字：　　　" & BaziChart.PillarNames(7) & "　", CompareMethod.Binary) ''八字：　　　
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 58
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = New Font("宋体", BaziChart.DefaultScale, FontStyle.Regular)
        End If
        ' This block colours maroon without changing the font. It covers a fixed 26 characters
        ' from the label start: the 4-character label plus the 22 characters after it.
        pos = InStr(GetPrintControl().Text, "四支旺衰", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 26
            GetPrintControl().SelectionColor = Color.Maroon
        End If
        ' The length comes from Len of the same text that was searched, so exactly the text that
        ' BaziChart.ElementText holds is coloured, whatever its length.
        pos = InStr(GetPrintControl().Text, BaziChart.ElementText, CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = Len(BaziChart.ElementText)
            GetPrintControl().SelectionColor = Color.Blue
            GetPrintControl().SelectionFont = New Font("宋体", BaziChart.DefaultScale, FontStyle.Regular)
        End If
        ' The key ends the label with two full-width spaces and one ordinary space before element
        ' 0 of BaziChart.LuckPillars. The binary comparison needs that exact mix of space widths
        ' in the report text.
        pos = InStr(GetPrintControl().Text, "大运：　　 " & BaziChart.LuckPillars(0), CompareMethod.Binary) '大运：　　
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 44
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = New Font("宋体", BaziChart.DefaultScale, FontStyle.Regular)
        End If
        ' Mid(...,1,1) takes only the first character of element 0. This key therefore matches
        ' wherever the label is followed by that character and a full-width space, and it colours
        ' a fixed 89 characters.
        pos = InStr(GetPrintControl().Text, "大运：　　 " & Mid(BaziChart.LuckPillars(0), 1, 1) & "　", CompareMethod.Binary) '大运：　　
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 89
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = New Font("宋体", BaziChart.DefaultScale, FontStyle.Regular)
        End If
        ' This block works like the previous one but is keyed on the first character of element 7
        ' of LuckPillars.
        pos = InStr(GetPrintControl().Text, "大运：　　 " & Mid(BaziChart.LuckPillars(7), 1, 1) & "　", CompareMethod.Binary) '大运：　　
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 89
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = New Font("宋体", BaziChart.DefaultScale, FontStyle.Regular)
        End If
        ' The span is the 4-character label plus the 38 characters after it, coloured maroon only.
        pos = InStr(GetPrintControl().Text, "运支旺衰", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 42
            GetPrintControl().SelectionColor = Color.Maroon
        End If
        pos = InStr(GetPrintControl().Text, "年柱：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            ' The length is StarRules.StarSummary's length minus 4, or 1 when the summary is
            ' shorter than 4. A 30-character summary gives 26 and a 3-character one gives 1.
            ' Exactly 4 characters gives an empty selection, so only the formatting at the caret
            ' changes.
            If Len(StarRules.StarSummary) >= 4 Then GetPrintControl().SelectionLength = Len(StarRules.StarSummary) - 4 Else GetPrintControl().SelectionLength = 1
            GetPrintControl().SelectionColor = Color.Blue
            GetPrintControl().SelectionFont = New Font("宋体", BaziChart.DefaultScale, FontStyle.Regular)
        End If

        ' Both the searched text and its length come from BaZiPatternDeterminer.TimeLabel, so the
        ' whole label and nothing more is coloured.
        pos = InStr(GetPrintControl().Text, BaZiPatternDeterminer.TimeLabel, CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = Len(BaZiPatternDeterminer.TimeLabel)
            GetPrintControl().SelectionColor = Color.Blue
        End If
        ' 13 is the label's own character count, including the 《》 brackets and the final
        ' full-width colon, so exactly the label turns red and bold.
        pos = InStr(GetPrintControl().Text, "《穷通宝鉴》调侯用神参考：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 13
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        ' This uses the same pattern as the TimeLabel block, driven by
        ' BaZiPatternDeterminer.DayLabel.
        pos = InStr(GetPrintControl().Text, BaZiPatternDeterminer.DayLabel, CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = Len(BaZiPatternDeterminer.DayLabel)
            GetPrintControl().SelectionColor = Color.Blue
        End If
        ' InStr with a zero-length search string returns its start position, 1, rather than 0.
        ' Without this guard, an empty ChongText would select position 0 instead of being skipped.
        If Len(BaziChart.ChongText) <> 0 Then
            pos = InStr(GetPrintControl().Text, BaziChart.ChongText, CompareMethod.Binary)
            If pos <> 0 Then
                GetPrintControl().SelectionStart = pos - 1
                GetPrintControl().SelectionLength = Len(BaziChart.ChongText)
                GetPrintControl().SelectionColor = Color.Blue
            End If
        End If
        pos = InStr(GetPrintControl().Text, "：时中生人", CompareMethod.Binary)
        If pos <> 0 Then
            ' pos - 5 equals (pos - 1) - 4, so the span starts 4 characters before the label's
            ' 0-based index. It covers 37 characters, so the four characters in front of the label
            ' are coloured with it.
            GetPrintControl().SelectionStart = pos - 5
            GetPrintControl().SelectionLength = 37
            GetPrintControl().SelectionColor = Color.Blue
        End If
        ' GetYearBranchRemark is called three times, with PillarNames elements 5 and 2: once for
        ' the length guard, once for the search and once for the span length. It must return the
        ' same text each time for the span to line up.
        If Len(BaziChart.GetYearBranchRemark(BaziChart.PillarNames(5), BaziChart.PillarNames(2))) <> 0 Then
            pos = InStr(GetPrintControl().Text, BaziChart.GetYearBranchRemark(BaziChart.PillarNames(5), BaziChart.PillarNames(2)), CompareMethod.Binary)
            If pos <> 0 Then
                GetPrintControl().SelectionStart = pos - 1
                GetPrintControl().SelectionLength = Len(BaziChart.GetYearBranchRemark(BaziChart.PillarNames(5), BaziChart.PillarNames(2)))
                GetPrintControl().SelectionColor = Color.Blue
            End If
        End If
        ' This repeats the three-call pattern with GetMonthBranchRemark and PillarNames elements 5
        ' and 4; the zero-length guard exists for the same reason as the ChongText one.
        If Len(BaziChart.GetMonthBranchRemark(BaziChart.PillarNames(5), BaziChart.PillarNames(4))) <> 0 Then
            pos = InStr(GetPrintControl().Text, BaziChart.GetMonthBranchRemark(BaziChart.PillarNames(5), BaziChart.PillarNames(4)), CompareMethod.Binary)
            If pos <> 0 Then
                GetPrintControl().SelectionStart = pos - 1
                GetPrintControl().SelectionLength = Len(BaziChart.GetMonthBranchRemark(BaziChart.PillarNames(5), BaziChart.PillarNames(4)))
                GetPrintControl().SelectionColor = Color.Blue
            End If
        End If
        ' _documentTitle is coloured red over its own length, with no font change.
        pos = InStr(GetPrintControl().Text, _documentTitle, CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = Len(_documentTitle)
            GetPrintControl().SelectionColor = Color.Red
        End If
        ' This label uses ASCII parentheses and an ASCII colon, unlike the full-width punctuation
        ' in most other labels. Binary matching distinguishes the two forms, and 10 is the label's
        ' full character count.
        pos = InStr(GetPrintControl().Text, "流年流月(84年):", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 10
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        pos = InStr(GetPrintControl().Text, "流年神煞：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 5
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        pos = InStr(GetPrintControl().Text, "流年与大运、四柱天克地冲、天合地合：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 18
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        ' The next block searches for the same label again and receives the same pos. This block
        ' formats the 8-character label, and the next one formats the text after it.
        pos = InStr(GetPrintControl().Text, "三命通会日时断：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 8
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        pos = InStr(GetPrintControl().Text, "三命通会日时断：", CompareMethod.Binary)
        If pos <> 0 Then
            ' pos + 8 lands one character past the label's end. With the label found at pos 101,
            ' it occupies indices 100 to 107, index 108 is skipped, and blue starts at 109 for
            ' Len(BaziChart.TextD) characters.
            GetPrintControl().SelectionStart = pos + 8
            GetPrintControl().SelectionLength = Len(BaziChart.TextD)
            GetPrintControl().SelectionColor = Color.Blue

        End If
        ' The span is a fixed 42 characters from the label start: the 5-character label and the 37
        ' characters after it.
        pos = InStr(GetPrintControl().Text, "四柱纳音：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 42
            GetPrintControl().SelectionColor = Color.Blue
        End If
        ' The span is the 3-character label plus the 43 characters after it, coloured red without
        ' bold.
        pos = InStr(GetPrintControl().Text, "胎元：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 46
            GetPrintControl().SelectionColor = Color.Red
        End If
        pos = InStr(GetPrintControl().Text, "胎元神煞", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            ' The length is 12 fixed characters plus the lengths of StarRules.FetalStars and
            ' StarRules.PalaceStars. With 10 and 6 characters, the span is 12 + 10 + 6 = 28.
            GetPrintControl().SelectionLength = 12 + Len(StarRules.FetalStars) + Len(StarRules.PalaceStars)
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "常用神煞", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            ' The span starts at the label but is sized by StarNotes, so that text is
            ' expected to begin at the label.
            GetPrintControl().SelectionLength = Len(StarRules.StarNotes)

            GetPrintControl().SelectionColor = Color.Blue
        End If
        ' The key is element 0 of LuckPillars followed by a full-width colon. Because only the
        ' first match counts, an earlier appearance of that same pair anywhere in the text would
        ' receive this highlight instead.
        pos = InStr(GetPrintControl().Text, BaziChart.LuckPillars(0) & "：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            ' The length is StarRules.StarDetails' length minus 7, or 1 when it is shorter than 7.
            ' A 50-character text gives 43 and a 6-character one gives 1. Exactly 7 characters
            ' gives an empty selection.
            If Len(StarRules.StarDetails) >= 7 Then GetPrintControl().SelectionLength = Len(StarRules.StarDetails) - 7 Else GetPrintControl().SelectionLength = 1
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "六十年流年干支：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 8
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        pos = InStr(GetPrintControl().Text, "终身卦（以年支数起）：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 11
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        pos = InStr(GetPrintControl().Text, "终身卦（以年干数起）：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 11
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        pos = InStr(GetPrintControl().Text, "袁天罡称骨算命：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 8
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        pos = InStr(GetPrintControl().Text, BaziChart.TextB, CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = Len(BaziChart.TextB)
            GetPrintControl().SelectionColor = Color.Blue
        End If
        ' The 4-character label is followed by 5 more characters within the 9-character span.
        pos = InStr(GetPrintControl().Text, "命宫趋向", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 9
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        pos = InStr(GetPrintControl().Text, "天干地支六亲：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 7
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        ' This row is one full-width space, then ten characters separated by three full-width
        ' spaces each: 1 + 10 + 9 × 3 = 38, which is the whole searched string.
        pos = InStr(GetPrintControl().Text, "　甲　　　乙　　　丙　　　丁　　　戊　　　己　　　庚　　　辛　　　壬　　　癸", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 38
            GetPrintControl().SelectionColor = Color.Blue
        End If
        ' This row has the same layout with twelve characters: 1 + 12 + 11 × 3 = 46.
        pos = InStr(GetPrintControl().Text, "　子　　　丑　　　寅　　　卯　　　辰　　　巳　　　午　　　未　　　申　　　酉　　　戌　　　亥", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 46
            GetPrintControl().SelectionColor = Color.Blue
        End If

        pos = InStr(GetPrintControl().Text, "命宫趋向", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 9
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If

        ' 18 is the label length, including its full-width parentheses, enumeration commas and
        ' colon.
        pos = InStr(GetPrintControl().Text, "干支神煞（流年、流月、流日对照用）：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 18
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        pos = InStr(GetPrintControl().Text, "年需注意的日子，尤其是小孩(以下全部为阳历日期，有时出事会在此日前一天或后一天)：", CompareMethod.Binary)
        If pos <> 0 Then '年需注意的日子，尤其是小孩(以下全部为
            ' Like the '：时中生人' block, this span starts 4 characters before the label. Its 17
            ' characters then reach the label's 13th character and stop just before the opening
            ' parenthesis, so the rest of the label keeps its earlier format.
            GetPrintControl().SelectionStart = pos - 5
            GetPrintControl().SelectionLength = 17
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        pos = InStr(GetPrintControl().Text, "反吟伏吟岁数：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 7
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        pos = InStr(GetPrintControl().Text, "一生重大关口：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 7
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        pos = InStr(GetPrintControl().Text, "鬼谷子论命：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        ' This 6-character heading gets a 12-character span, which also colours the 6 characters
        ' after it.
        pos = InStr(GetPrintControl().Text, "一、性格简评", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 12
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        ' From this heading through the tenth one, each length equals the heading's own character
        ' count, including the enumeration comma and colon, so only the heading is red and bold.
        pos = InStr(GetPrintControl().Text, "二、情感婚姻家庭：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 9
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        pos = InStr(GetPrintControl().Text, "三、兄弟姐妹：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 7
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        pos = InStr(GetPrintControl().Text, "四、子女：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 5
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont

        End If
        pos = InStr(GetPrintControl().Text, "五、财运：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 5
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont

        End If
        pos = InStr(GetPrintControl().Text, "六、功名事业及就业趋向：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 12
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont

        End If
        pos = InStr(GetPrintControl().Text, "七、五行与病理趋向：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 10
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        ' This 9-character label has a 78-character span, so the label and the 69 characters after
        ' it turn blue.
        pos = InStr(GetPrintControl().Text, "注：一阴一阳谓之道", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 78
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "八、祖业父母：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 7
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        pos = InStr(GetPrintControl().Text, "九、后天补救：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 7
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        pos = InStr(GetPrintControl().Text, "十、流年运程：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 7
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        ' Each quotation block uses the line's own character count, including punctuation. Here 15
        ' is two 7-character clauses and one comma.
        pos = InStr(GetPrintControl().Text, "事常知足心常乐，人到无求品自高", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 15
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "天下没有后悔药，独有此处后悔多", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 15
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "御沟西面朱门宅，记得当时好弟兄", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 15
            GetPrintControl().SelectionColor = Color.Blue
        End If

        pos = InStr(GetPrintControl().Text, "富贵难保子孙全，富贵难保子孙贤", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 15
            GetPrintControl().SelectionColor = Color.Blue
        End If
        ' 31 is four 7-character clauses plus three punctuation marks.
        pos = InStr(GetPrintControl().Text, "世人都晓神仙好，惟有金银忘不了。终朝只恨聚无多，及到多时眼闭了", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 31
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "心作良田百世耕有余，德为至宝一生用不尽", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 19
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "心平气和身自健，神宁无欲体永康", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 15
            GetPrintControl().SelectionColor = Color.Blue
        End If
        ' 25 counts the two ordinary spaces inside the line as well as the full-width comma.
        pos = InStr(GetPrintControl().Text, "继先祖一脉真传 克勤克俭，教后人两行正路 唯读唯耕", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 25
            GetPrintControl().SelectionColor = Color.Blue
        End If
        ' 32 is two 9-character clauses, two 5-character clauses and four punctuation marks.
        pos = InStr(GetPrintControl().Text, "种十里名花何如种德，修万间大厦难比修身。改运要改心，行运要行动！", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 32
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "走过的已经都走了，要来的也正在来着。人生短暂，珍爱时光", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 27
            GetPrintControl().SelectionColor = Color.Blue
        End If
        ' The loop covers indices 12 through 79 inclusive, which is 68 captions of
        ' FortuneReportBuilder.Captions. The array needs at least 80 elements, or the index access
        ' throws.
        For i As Int16 = 12 To 79
            ' Captions are not checked for zero length here, unlike the ChongText and remark
            ' blocks. An empty caption makes InStr return 1 and produces an empty selection at
            ' position 0.
            pos = InStr(GetPrintControl().Text, FortuneReportBuilder.Captions(i), CompareMethod.Binary)
            If pos <> 0 Then
                GetPrintControl().SelectionStart = pos - 1
                GetPrintControl().SelectionLength = Len(FortuneReportBuilder.Captions(i))
                GetPrintControl().SelectionColor = Color.Blue
            End If
        Next
        ' 18 is the full length of this heading.
        pos = InStr(GetPrintControl().Text, "十一、八字、大运、流年五行综合得分：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 18
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        pos = InStr(GetPrintControl().Text, "十二、日干论命", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 7
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        ' This block and the next three colour one character past their label: 4 of 5, 6 of 7, 5
        ' of 6 and 5 of 6.
        pos = InStr(GetPrintControl().Text, "数字命运", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 5
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        pos = InStr(GetPrintControl().Text, "年月日时论命", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 7
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        pos = InStr(GetPrintControl().Text, "一掌经论命", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If

        pos = InStr(GetPrintControl().Text, "串宫压运：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        ' 9 is the label's character count, so only the label is red and bold.
        pos = InStr(GetPrintControl().Text, "您适合配带的水晶：", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 9
            GetPrintControl().SelectionColor = Color.Red
            GetPrintControl().SelectionFont = boldFont
        End If
        ' Each crystal key is a name followed by a full-width parenthesised element tag. The
        ' length is the key's character count, so exactly the name and tag turn blue, and only at
        ' their first occurrence.
        pos = InStr(GetPrintControl().Text, "金发晶（金）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "银发（金）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 5
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "白兔毛发晶（金）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 8
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "茶金发（金）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "白水晶（金）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "白幽灵（金）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "月亮石（金）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "太阳石（金）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue
        End If


        pos = InStr(GetPrintControl().Text, "绿发（木）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 5
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "太阳石（金）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "绿兔毛（木）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "绿碧玺（木）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue
        End If

        pos = InStr(GetPrintControl().Text, "绿石榴石（木）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 7
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "绿碧玺（木）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "绿幽灵（木）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "橄榄石（木）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "绿松石（木）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "黑发晶（水）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "黑色碧玺（水）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 7
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "黑发晶（水）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue

        End If
        pos = InStr(GetPrintControl().Text, "黑曜石（水）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue

        End If
        pos = InStr(GetPrintControl().Text, "黑陨石（水）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue

        End If
        pos = InStr(GetPrintControl().Text, "海蓝宝（水）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue

        End If
        pos = InStr(GetPrintControl().Text, "青金石（水）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue

        End If
        pos = InStr(GetPrintControl().Text, "蓝玉髓（水）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "蓝色碧玺（水）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 7
            GetPrintControl().SelectionColor = Color.Blue
        End If

        pos = InStr(GetPrintControl().Text, "红发（火）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 5
            GetPrintControl().SelectionColor = Color.Blue

        End If
        pos = InStr(GetPrintControl().Text, "玫瑰碧玺（火）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 7
            GetPrintControl().SelectionColor = Color.Blue

        End If
        pos = InStr(GetPrintControl().Text, "石榴石（火）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue

        End If
        pos = InStr(GetPrintControl().Text, "红纹（火）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 5
            GetPrintControl().SelectionColor = Color.Blue

        End If
        pos = InStr(GetPrintControl().Text, "紫水晶（火）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue

        End If
        ' 12 includes the two ASCII slashes between the names.
        pos = InStr(GetPrintControl().Text, "紫/红玉髓/紫玛瑙（火）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 12
            GetPrintControl().SelectionColor = Color.Blue

        End If
        pos = InStr(GetPrintControl().Text, "紫龙晶（火）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue
        End If

        ' 16 counts the full-width parentheses, the two dash characters and the trailing tag.
        pos = InStr(GetPrintControl().Text, "茶水晶（烟晶）——灵性开发（火）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 16
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "红幽灵（火）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue
        End If


        pos = InStr(GetPrintControl().Text, "黄兔毛发晶（土）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 8
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "黄碧玺（土）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "黄水晶（土）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue
        End If
        ' This name mixes ASCII parentheses with the full-width tag; each counts as one character,
        ' giving 10.
        pos = InStr(GetPrintControl().Text, "玫瑰晶(粉晶)（土）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 10
            GetPrintControl().SelectionColor = Color.Blue
        End If
        pos = InStr(GetPrintControl().Text, "紫黄晶（土）", CompareMethod.Binary)
        If pos <> 0 Then
            GetPrintControl().SelectionStart = pos - 1
            GetPrintControl().SelectionLength = 6
            GetPrintControl().SelectionColor = Color.Blue
        End If

        ' A backslash is added only when DirectoryPath is longer than 3 characters, because a
        ' drive root such as "C:\" already ends with one. So "C:\" gives "C:\bazi.rtf" and
        ' "D:\App" gives "D:\App\bazi.rtf". IIf returns Object, hence the CStr.
        Dim fileName As String = CStr(IIf(Len(My.Application.Info.DirectoryPath) > 3, My.Application.Info.DirectoryPath & "\", My.Application.Info.DirectoryPath) + "bazi.rtf")
        Try
            ' File number 1 in Output mode creates the file or overwrites an existing one. If the
            ' number is already open or the path cannot be written, FileOpen throws and control
            ' goes to the Catch.
            FileOpen(1, fileName, OpenMode.Output)
        Catch ex As Exception
            ' On failure the cursor is restored and the method returns without writing. The
            ' colours applied above stay in the control, and the selection is left on the last
            ' span that was formatted.
            Cursor = Cursors.Default
            Exit Sub
        End Try
        ' Selecting the whole text makes SelectedRtf return the RTF of all the content, carrying
        ' every colour and font set above.
        GetPrintControl().SelectionStart = 0 : GetPrintControl().SelectionLength = Len(GetPrintControl().Text)
        ' PrintLine writes the RTF string followed by a line terminator.
        PrintLine(1, GetPrintControl().SelectedRtf)
        ' File number 1 is closed right after the single write, so it is free for the next use.
        FileClose(1)
        ' Collapsing the selection to position 0 leaves the highlighting in place. The colour and
        ' font set next apply only at the caret, so text typed there starts as black regular 宋体.
        GetPrintControl().SelectionLength = 0 : GetPrintControl().SelectionStart = 0
        GetPrintControl().SelectionColor = Color.Black
        GetPrintControl().SelectionFont = New Font("宋体", BaziChart.DefaultScale, FontStyle.Regular)
        ' The cursor is reset to the default on both the success path and the open-failure path.
        Cursor = Cursors.Default
    End Sub

End Class
