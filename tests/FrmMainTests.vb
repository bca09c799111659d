Imports System.IO
Imports Calvedor

' frmMain as the program starts it (its Load builds the first chart, so it needs the calendar
' database), driven through its menus and buttons. Modal dialogs are answered from a timer.
<TestFixture>
Public Class FrmMainTests
    Private Const ProgramKey As String = "HKEY_CURRENT_USER\Software\renvario .net\CalveDor221"
    Private main As frmMain
    Private folder As String

    <OneTimeSetUp>
    Public Sub StartMainWindow()
        ' Load unpacks the shipped calendar database into this working-copy folder; without the
        ' file it would stop at a message box.
        If Not File.Exists(Path.Combine(TestContext.CurrentContext.TestDirectory, "CalvedorCld.mdb")) Then Assert.Fail("CalvedorCld.mdb is not shipped beside the program.")
        folder = Path.Combine(Path.GetTempPath(), "calvedor-main-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        CalendarOptions.UserDataFolder = folder
        My.Computer.Registry.SetValue(ProgramKey, "StartPass", "")
        main = Calvedor.My.MyProject.Forms.frmMain
        main.Show()
    End Sub

    <OneTimeTearDown>
    Public Sub CloseMainWindow()
        If main Is Nothing Then Return
        main.Close()
        Directory.Delete(folder, True)
    End Sub

    ' Runs act on the first shown form that match accepts, once, from the message loop of the
    ' modal dialog the test is about to open.
    Private Shared Function WhenShown(match As Func(Of Form, Boolean), act As Action(Of Form)) As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Visible AndAlso match(f) Then
                                       t.Stop()
                                       act(f)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    Private Shared Function FindButton(parent As Control, text As String) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text = text Then Return CType(c, Button)
            Dim inner = FindButton(c, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ' MessageBox and InputBox are the runtime's own forms: answered by their OK button.
    Private Shared Sub AnswerNextMessage(Optional typed As String = Nothing)
        WhenShown(Function(f) f IsNot Calvedor.My.MyProject.Forms.frmMain AndAlso FindButton(f, "OK") IsNot Nothing,
                  Sub(f)
                      If typed IsNot Nothing Then f.Controls.OfType(Of TextBox).First().Text = typed
                      FindButton(f, "OK").PerformClick()
                  End Sub)
    End Sub

    ' The runtime's file dialog: the filter is picked, the path goes into its file-name box, then
    ' its button is clicked.
    Private Shared Sub AnswerFileDialog(path As String, button As String, Optional filter As Integer = 1)
        WhenShown(Function(f) FindButton(f, button) IsNot Nothing,
                  Sub(f)
                      f.Controls.OfType(Of ComboBox)().First(Function(c) c.Text.Contains("(*.")).SelectedIndex = filter - 1
                      f.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.Contains("(*.")).Text = path
                      FindButton(f, button).PerformClick()
                  End Sub)
    End Sub

    <Test>
    Public Sub RegisteredPresetPrintsItsPillars()
        CalendarOptions.IsRegistered = True
        Try
            main.MenuItem20.PerformClick()   ' 八字命例 › 毛泽东: 1893-12-26 08:30
            Assert.AreEqual("癸 甲 丁 甲" & vbCrLf & "巳 子 酉 辰", main.GetTextBox1().Text)
            StringAssert.Contains("八字：", main.GetPrintControl().Text)
        Finally
            CalendarOptions.IsRegistered = False
        End Try
    End Sub

    <Test>
    Public Sub RegisteredChartOnAGuihaiDayPrintsItsPillars()
        CalendarOptions.IsRegistered = True
        main.MenuItem36.Enabled = True   ' as a registered copy's Load leaves it
        Try
            main.MenuItem36.PerformClick()   ' 八字命例 › 更多命例 › 比尔盖茨: 1955-10-29, a 癸亥 day
            Assert.AreEqual("乙 丙 癸 癸" & vbCrLf & "未 戌 亥 亥", main.GetTextBox1().Text)
            StringAssert.Contains("八字：", main.GetPrintControl().Text)
        Finally
            main.MenuItem36.Enabled = False
            CalendarOptions.IsRegistered = False
        End Try
    End Sub

    ' Answers the 日期不对 box, should one show, and notes that it did.
    Private _dateRefused As Boolean
    Private Function AnswerDateRefusal() As Timer
        _dateRefused = False
        Return WhenShown(Function(f) f IsNot main AndAlso FindButton(f, "OK") IsNot Nothing,
                         Sub(f)
                             _dateRefused = True
                             FindButton(f, "OK").PerformClick()
                         End Sub)
    End Function

    ' Lunar 2023-2-30 (二月 has 30 days that year) is solar 2023-03-21, a 戊寅 day.
    <Test>
    Public Sub ExecuteChartsTheThirtiethOfALunarSecondMonth()
        Dim answer = AnswerDateRefusal()
        Dim dateBefore = {main.GetComboBox6().Text, main.GetComboBox5().Text, main.GetComboBox4().Text}
        CalendarOptions.IsRegistered = True
        main.FourthRadioButton.Checked = True   ' 阴历
        Try
            main.GetComboBox1().Text = "未知地"
            main.GetComboBox6().Text = "2023" : main.GetComboBox5().Text = "2" : main.GetComboBox4().Text = "30"
            main.GetComboBox2().Text = "12" : main.GetComboBox3().Text = "0"
            main.FourthButton.PerformClick()   ' 执行
            Assert.IsFalse(_dateRefused)
            Assert.AreEqual("癸 乙 戊 戊" & vbCrLf & "卯 卯 寅 午", main.GetTextBox1().Text)
        Finally
            answer.Stop()
            main.ThirdRadioButton.Checked = True   ' and a solar date the later builds accept
            main.GetComboBox6().Text = dateBefore(0) : main.GetComboBox5().Text = dateBefore(1) : main.GetComboBox4().Text = dateBefore(2)
            CalendarOptions.IsRegistered = False
        End Try
    End Sub

    <Test>
    Public Sub PaiBaziWindowChartsTheThirtiethOfALunarSecondMonth()
        main.MenuItem222.PerformClick()   ' 工具 › 排八字小窗口
        Dim dialog = Calvedor.My.MyProject.Forms.frmPaiBazi
        Dim answer = AnswerDateRefusal()
        Try
            dialog.CalendarTypeBox.Text = "阴" : dialog.LeapMonthBox.Text = "否"
            dialog.YearBox.Text = "2023" : dialog.MonthBox.Text = "2" : dialog.DayBox.Text = "30"
            dialog.HourBox.Text = "12" : dialog.MinuteBox.Text = "0"
            dialog.ConfirmButton.PerformClick()
            Assert.IsFalse(_dateRefused)
            Assert.AreEqual("癸卯　乙卯　戊寅　戊午", dialog.ResultBox.Text)
        Finally
            answer.Stop()
            dialog.Close()
        End Try
    End Sub

    <Test>
    Public Sub UnregisteredPresetShowsTheUnregisteredMessageAndLocksTheRest()
        main.GetPrintControl().Text = ""   ' Load's first chart left the same message there
        main.MenuItem21.PerformClick()   ' 邓小平, one of the two presets left open
        StringAssert.StartsWith("您还没有注册本软件。", main.GetPrintControl().Text)
        Assert.IsFalse(main.MenuItem22.Enabled)
    End Sub

    <Test>
    Public Sub KnowledgeMenuItemOpensAWindowWithItsRow()
        main.Menu_tiangandizhi.PerformClick()
        Dim shown = Application.OpenForms.OfType(Of frmNewWindow)().Single(Function(f) f.Text = "天干地支")
        StringAssert.Contains("天干地支", shown.Editor.Text)   ' the row named tiangandizhi
        shown.Close()
    End Sub

    <Test>
    Public Sub SettingsDialogSavesWhatTheNextBuildReads()
        WhenShown(Function(f) TypeOf f Is frmSettings,
                  Sub(f)
                      CType(f, frmSettings).FujiaRiganLunm.Checked = False
                      CType(f, frmSettings).OK_Button.PerformClick()
                  End Sub)
        main.MenuItem232.PerformClick()   ' 工具 › 批八字设置
        Try
            main.FourthButton.PerformClick()   ' 执行
            Assert.IsFalse(BaziChart.ShowDayStemReading)
        Finally
            My.Computer.Registry.SetValue(ProgramKey, "FujiaRiganLunm", "1")
        End Try
    End Sub

    <Test>
    Public Sub StartupPasswordIsSetThenCancelled()
        WhenShown(Function(f) TypeOf f Is frmSetPass,
                  Sub(f)
                      CType(f, frmSetPass).txtPassword.Text = "abc"
                      CType(f, frmSetPass).cmdOK.PerformClick()
                  End Sub)
        main.MenuItem242.PerformClick()
        ' Kept as a salted hash, not as the text typed; the login takes the text.
        StringAssert.DoesNotContain("abc", My.Computer.Registry.GetValue(ProgramKey, "StartPass", ""))
        Assert.AreEqual("取消或修改启动密码(&D)", main.MenuItem242.Text)
        Assert.IsTrue(LogsIn("abc"))

        WhenShown(Function(f) TypeOf f Is frmCancelPass,
                  Sub(f)
                      CType(f, frmCancelPass).txtOldPass.Text = "abc"
                      CType(f, frmCancelPass).txtNewPass.Text = ""
                      CType(f, frmCancelPass).OK.PerformClick()
                  End Sub)
        main.MenuItem242.PerformClick()
        Assert.AreEqual("", My.Computer.Registry.GetValue(ProgramKey, "StartPass", "x"))
        Assert.AreEqual("设置启动密码(&D)", main.MenuItem242.Text)

        ' A password an older copy stored as text still logs in.
        My.Computer.Registry.SetValue(ProgramKey, "StartPass", "old")
        Try
            Assert.IsTrue(LogsIn("old"))
        Finally
            My.Computer.Registry.SetValue(ProgramKey, "StartPass", "")
        End Try
    End Sub

    ' The start-up login as frmMain_Load shows it, answered with typed; True when it lets the user in.
    Private Shared Function LogsIn(typed As String) As Boolean
        BaziChart.ShowZodiac = False
        WhenShown(Function(f) TypeOf f Is frmLogin,
                  Sub(f)
                      CType(f, frmLogin).txtPassword.Text = typed
                      CType(f, frmLogin).OK.PerformClick()
                  End Sub)
        Using login As New frmLogin
            login.ShowDialog()
        End Using
        Return BaziChart.ShowZodiac
    End Function

    <Test>
    Public Sub ChineseTypedIntoTheInputBoxesIsKept()
        ' Each box's KeyPress handler (Enter runs the chart) writes the key back; 龙 is above U+7FFF.
        Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
        ' The search dialog's two boxes take the text searched for and its replacement.
        Dim search As New frmSearch
        For Each box As Control In {main.ComboBox6, main.ComboBox5, main.ComboBox4, main.ComboBox2, main.ComboBox3, main.InputTextBox, main.ComboBox1, main.ComboBox0, main.TextBox0, search.txtSearchText, search.txtReplaceText}
            For Each typed As Char In "张龙"
                Dim e As New KeyPressEventArgs(typed)
                onKeyPress.Invoke(box, {e})
                Assert.AreEqual(typed, e.KeyChar, box.Name)
            Next
        Next
        search.Dispose()
    End Sub

    <Test>
    Public Sub ReportIsSavedToAFileAndOpenedAgain()
        For Each filter As Integer In {1, 2}   ' the dialogs' RichText and Text filters
            Dim file As String = Path.Combine(Path.GetTempPath(), "calvedor-report-test" & If(filter = 1, ".rtf", ".txt"))
            System.IO.File.Delete(file)
            main.GetPrintControl().Text = "孙七（男命）1893年12月26日 é"
            AnswerFileDialog(file, "Save", filter)
            main.MenuItem2.PerformClick()   ' 文件 › 另存为
            Assert.IsTrue(System.IO.File.Exists(file))
            main.GetPrintControl().Text = ""
            AnswerFileDialog(file, "Open", filter)
            main.MenuItem1.PerformClick()   ' 文件 › 打开
            Assert.AreEqual("孙七（男命）1893年12月26日 é", main.GetPrintControl().Text.TrimEnd())
            System.IO.File.Delete(file)
        Next
    End Sub

    <Test>
    Public Sub RecordIsSavedIntoTheSelectedGroupAndDeleted()
        Dim file As String = BaziChart.PrefixText & "亲人.测试客户.rtf"
        main.GetTreeView().SelectedNode = main.GetTreeView().Nodes(0)
        main.GetInputTextBox().Text = "测试客户"
        main.GetPrintControl().Text = "报告"
        main.MenuItem291.PerformClick()   ' 保存记录
        Assert.IsTrue(System.IO.File.Exists(file))
        CollectionAssert.Contains(System.IO.File.ReadAllLines(BaziChart.SuffixText), "亲人.测试客户")
        Dim record = main.GetTreeView().Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "测试客户")

        main.GetPrintControl().Text = ""
        main.GetTreeView().SelectedNode = record   ' its preview
        Assert.AreEqual("报告", main.GetPrintControl().Text.TrimEnd())
        AnswerNextMessage()   ' 确定删除
        main.MenuItem293.PerformClick()   ' 删除记录
        Assert.IsFalse(System.IO.File.Exists(file))
        Assert.AreEqual(-1, main.GetTreeView().Nodes(0).Nodes.IndexOf(record))
        StringAssert.DoesNotContain("测试客户", System.IO.File.ReadAllText(BaziChart.SuffixText))
    End Sub

    <Test>
    Public Sub RegistrationRefusesAKeyThatDoesNotVerify()
        Dim refused As Boolean = False
        AnswerNextMessage("1234ABCD")   ' the key typed into 注册's box
        WhenShown(Function(f) FindButton(f, "OK") IsNot Nothing AndAlso f.Controls.OfType(Of TextBox).Count = 0,
                  Sub(f)
                      refused = True
                      FindButton(f, "OK").PerformClick()
                  End Sub)   ' 注册码不对
        main.Menu_zhuce.PerformClick()
        Assert.IsTrue(refused)
        Assert.IsFalse(CalendarOptions.IsRegistered)
        Assert.IsNull(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\ExampleSoft\CalveDor221", "RegKey", Nothing))
    End Sub
End Class
