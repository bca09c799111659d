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

    <Test>
    Public Sub RegisteredRunFromTheInputPanelColoursTheFetalStarsLine()
        CalendarOptions.IsRegistered = True
        Try
            main.GetThirdRadioButton().Checked = True    ' 阳历
            main.GetSecondRadioButton().Checked = True   ' 男
            main.GetComboBox1().Text = "未知地"
            main.GetComboBox6().Text = "1974"
            main.GetComboBox5().Text = "2"
            main.GetComboBox4().Text = "16"
            main.GetComboBox2().Text = "8"
            main.GetComboBox3().Text = "32"
            main.FourthButton.PerformClick()   ' 执行
            Dim box = main.GetPrintControl()
            box.Select(InStr(box.Text, "胎元神煞"), 1)   ' the label's second character
            Assert.AreEqual(Color.Blue, box.SelectionColor)
        Finally
            CalendarOptions.IsRegistered = False
        End Try
    End Sub
End Class
