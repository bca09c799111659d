' Runs BuildReading then BuildFortune, then appends a disclaimer to ReportText.
Partial Module HexagramFortune
    Public ReportText As String
    Public Sub BuildReport()
        BuildReading()
        BuildFortune()
        ' Appends on a new line, keeping any text ReportText already holds.
        ReportText &= vbCrLf & "<--以上鬼谷子论命部分因年代久远，仅供参考。-->"
    End Sub
End Module
