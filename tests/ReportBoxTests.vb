Imports System.Drawing
Imports Calvedor

' The report box (stubs/RTBPrintCtrl.vb) as frmMain fills and colours it, on FrmMainTests' window.
Partial Public Class FrmMainTests
    <Test>
    Public Sub RegisteredPresetColoursTheBodyOfItsDayAndHourReading()
        CalendarOptions.IsRegistered = True
        Try
            main.MenuItem48.PerformClick()   ' 八字命例 › 更多命例 › 贺龙
            Dim box = main.GetPrintControl()
            box.Select(InStr(box.Text, "三命通会日时断：") + 8, 1)   ' the body's first character, after the heading's line break
            Assert.AreEqual(Color.Blue, box.SelectionColor)
        Finally
            CalendarOptions.IsRegistered = False
        End Try
    End Sub
End Class
