Imports System.IO
Imports Calvedor

''' <summary>
''' The tests share module-level state in BaziChart, DatabaseSetup and CalendarOptions, so any test
''' that redirects DatabasePath puts it back in a Finally block before the next test runs.
''' </summary>
<TestFixture>
Public Class CalendarDatabaseTests
    Private folder As String

    ' The program's own start-up step unpacks the shipped CalvedorCld.mdb (copied beside the
    ' assemblies) into the working-copy folder.
    <OneTimeSetUp>
    Public Sub UnpackShippedDatabase()
        ' A new GUID in the "N" format gives 32 hex digits with no hyphens, so no two runs share a
        ' working-copy folder.
        folder = Path.Combine(Path.GetTempPath(), "calvedor-db-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' The folder is set before InitializeDatabase, so the unpacked copy goes into this
        ' temporary folder.
        CalendarOptions.UserDataFolder = folder
        DatabaseSetup.InitializeDatabase()
    End Sub

    <OneTimeTearDown>
    Public Sub RemoveWorkingCopy()
        ' The delete is recursive, so the unpacked database goes with the folder.
        Directory.Delete(folder, True)
    End Sub

    <Test>
    Public Sub PillarsAndLunarDateFollowTheSolarTermRows()
        ' 立春 2000 falls on 4 February at 20:40 Beijing time.
        BaziChart.LeapMonthText = "否"
        ' 20:39 is one minute before 立春. Joining four elements from index 1 gives the year and
        ' month pillars, which are still 己卯 and 丁丑, and the lunar date is still 12/29.
        LunarCalendarCalculator.BuildSolarTermInfo(2000, 2, 4, 20, 39)
        Assert.AreEqual("己卯丁丑", String.Join("", BaziChart.PillarNames, 1, 4))
        Assert.AreEqual(12, BaziChart.LunarBirthMonth)
        Assert.AreEqual(29, BaziChart.LunarBirthDay)
        ' One minute after 立春, both pillars have moved on, to 庚辰 year and 戊寅 month.
        LunarCalendarCalculator.BuildSolarTermInfo(2000, 2, 4, 20, 41)
        Assert.AreEqual("庚辰戊寅", String.Join("", BaziChart.PillarNames, 1, 4))
        ' 2019-04-02 lies before 清明 in lunar month 2, which holds no jieqi: its length comes from
        ' LdaysA, giving 二月廿七.
        LunarCalendarCalculator.BuildSolarTermInfo(2019, 4, 2, 12, 0)
        Assert.AreEqual(2, BaziChart.LunarBirthMonth)
        Assert.AreEqual(27, BaziChart.LunarBirthDay)
        ' 2020-06-10 is 闰四月十九.
        LunarCalendarCalculator.BuildSolarTermInfo(2020, 6, 10, 12, 0)
        ' The month number alone cannot tell 四月 from 闰四月; only LeapMonthText shows the leap. It
        ' was reset to "否" above, so the "是" must come from this call.
        Assert.AreEqual(4, BaziChart.LunarBirthMonth)
        Assert.AreEqual(19, BaziChart.LunarBirthDay)
        Assert.AreEqual("是", BaziChart.LeapMonthText)
    End Sub

    <Test>
    Public Sub LunarEntryInALeapMonthGivesItsSolarDate()
        ' 2044 闰七月初一 is 23 August 2044; the leap month is accepted without a warning.
        BaziChart.LeapMonthText = "是"
        ' A count of zero means no warning box opened for the leap-month entry.
        Assert.AreEqual(0, MessageBoxesClosedDuring(Sub() LunarCalendarCalculator.AdvanceLunarMonth(2044, 7, 1)))
        Assert.AreEqual(New Short() {2044, 8, 23}, New Short() {BirthData.SolarYear, BirthData.SolarMonth, BirthData.SolarDay})
    End Sub

    <Test>
    Public Sub SmallWindowGivesThePillarsOfALunarLeapMonthEntry()
        Dim window As frmPaiBazi = Calvedor.My.MyProject.Forms.frmPaiBazi
        window.Show()
        Try
            ' 2020 闰四月初十 08:00 is 2020-06-01 08:00; a failed main-window build leaves the flag set.
            BaziChart.IsBuildAborted = True
            window.CalendarTypeBox.Text = "阴" : window.LeapMonthBox.Text = "是"
            window.YearBox.Text = "2020" : window.MonthBox.Text = "4" : window.DayBox.Text = "10"
            window.HourBox.Text = "8" : window.MinuteBox.Text = "0"
            window.ConfirmButton.PerformClick()   ' 确定
            ' The small window puts full-width spaces between the pillars.
            Assert.AreEqual("庚子　辛巳　乙亥　庚辰", window.ResultBox.Text)
        Finally
            window.Close()
        End Try
    End Sub

    <Test>
    Public Sub MissingWorkingCopyShowsTheQueryError()
        ' The shipped path is saved here and restored in Finally, so later tests read the real
        ' database again.
        Dim shipped As String = DatabaseSetup.DatabasePath
        DatabaseSetup.DatabasePath = Path.Combine(folder, "missing.mdb")
        Try
            ' Exactly one box, the query error, is expected.
            Assert.AreEqual(1, MessageBoxesClosedDuring(Sub() LunarCalendarCalculator.ShowTextbookContent("穷通宝鉴", "Qiongtbj")))
        Finally
            DatabaseSetup.DatabasePath = shipped
        End Try
        ' Last() takes the most recently opened frmNewWindow. It still opens after the error,
        ' holding only a line break.
        Dim window As frmNewWindow = Application.OpenForms.OfType(Of frmNewWindow).Last()
        Assert.AreEqual(vbCrLf, window.Editor.Text)
        ' The failed query must not create the missing file.
        Assert.IsFalse(File.Exists(Path.Combine(folder, "missing.mdb")))
        window.Close()
    End Sub

    <Test>
    Public Sub MissingWorkingCopyGivesNoPillars()
        Dim window As frmPaiBazi = Calvedor.My.MyProject.Forms.frmPaiBazi
        Dim shipped As String = DatabaseSetup.DatabasePath
        window.Show()
        Try
            window.CalendarTypeBox.Text = "阳" : window.LeapMonthBox.Text = "否"
            window.YearBox.Text = "2020" : window.MonthBox.Text = "6" : window.DayBox.Text = "1"
            window.HourBox.Text = "8" : window.MinuteBox.Text = "0"
            ' This first click, with the real database, fills ResultBox. The empty result asserted
            ' later therefore shows that the failed build cleared it rather than leaving the old
            ' pillars.
            window.ConfirmButton.PerformClick()
            DatabaseSetup.DatabasePath = Path.Combine(folder, "missing.mdb")
            Assert.AreEqual(1, MessageBoxesClosedDuring(Sub() window.ConfirmButton.PerformClick()))
            Assert.AreEqual("", window.ResultBox.Text)
        Finally
            DatabaseSetup.DatabasePath = shipped
            window.Close()
        End Try
    End Sub

    ' Runs the action while a timer closes every message box it opens, and counts them.
    Private Function MessageBoxesClosedDuring(action As Action) As Integer
        Dim boxes As Integer = 0
        ' The timer raises Tick, so it is a Windows Forms timer and ticks on the UI thread. It
        ' fires only while a message loop runs, for example inside a modal box that the action
        ' opens.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    ' ToList copies the matches first, because closing a box
                                    ' changes Application.OpenForms during the loop.
                                    For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                        boxes += 1
                                        box.Close()
                                    Next
                                End Sub
        closer.Start()
        Try
            action()
        Finally
            ' Stopping in Finally keeps the timer from closing boxes that belong to later tests.
            closer.Stop()
        End Try
        Return boxes
    End Function
End Class
