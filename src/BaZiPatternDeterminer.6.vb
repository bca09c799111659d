' Builds ElementText by appending one element character for each set FourPillarsChart flag, always
' in the order 木 金 水 火 土. The text is cleared first, so repeated calls never accumulate
' characters.
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Partial Module BaZiPatternDeterminer
#Region "首页"
    Public Sub BuildElementText()
        ElementText = ""
        If FourPillarsChart.SpareFlag24 Then
            ElementText &= "木"
        End If
        If FourPillarsChart.SpareFlag23 Then
            ElementText &= "金"
        End If
        If FourPillarsChart.SpareFlag25 Then
            ElementText &= "水"
        End If
        If FourPillarsChart.SpareFlag26 Then
            ElementText &= "火"
        End If
        If FourPillarsChart.SpareFlag27 Then
            ElementText &= "土"
        End If
    End Sub
#End Region
End Module
