Imports System.IO
Imports Calvedor

<TestFixture>
Public Class FrmPaiBaziTests
    Private folder As String

    ' The lunar entry is turned into its solar date through the calendar database.
    <OneTimeSetUp>
    Public Sub UnpackShippedDatabase()
        folder = Path.Combine(Path.GetTempPath(), "calvedor-paibazi-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        CalendarOptions.string_9 = folder
        DatabaseSetup.InitializeDatabase()
    End Sub

    <OneTimeTearDown>
    Public Sub RemoveWorkingCopy()
        Directory.Delete(folder, True)
    End Sub

    <Test>
    Public Sub LunarLeapMonthEntryGivesThePillarsOfItsSolarDate()
        Dim window As frmPaiBazi = Calvedor.My.MyProject.Forms.frmPaiBazi
        window.Show()
        Try
            ' 2020 闰四月初十 08:00 is 2020-06-01 08:00; a failed main-window build leaves the flag set.
            BaziChart.UseAltRule126 = True
            window.CalendarTypeBox.Text = "阴" : window.LeapMonthBox.Text = "是"
            window.YearBox.Text = "2020" : window.MonthBox.Text = "4" : window.DayBox.Text = "10"
            window.HourBox.Text = "8" : window.MinuteBox.Text = "0"
            window.ConfirmButton.PerformClick()
            Assert.AreEqual("庚子　辛巳　乙亥　庚辰", window.ResultBox.Text)
        Finally
            window.Close()
        End Try
    End Sub
End Class
