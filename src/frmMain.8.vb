' Runs the main window's start-up, shutdown and menu commands for the chart program. At load the
' form sets up the calendar database and may require a start-up password. It then sets folder
' paths in shared BaziChart fields, restores the window, input lists, colour and records tree, and
' checks a registration key whose result decides which menu items stay enabled.
' LoadSettingsFromRegistry copies chart display options from one per-user registry key into
' BaziChart fields, each with its own default. Closing saves the window bounds and records list,
' then may delete the database file. Most remaining handlers pass a display title and a content
' key to LunarCalendarCalculator.ShowTextbookContent, which shows a reference text.
Imports System.IO

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies each chart option from the settings key into a shared BaziChart field and writes
    ''' nothing back. Registry.GetValue returns the third argument only when the value name is
    ''' absent, and VB's CBool(Nothing) gives False. A value stored as a DWORD arrives as an
    ''' Integer, where any non-zero number gives True. A string must be numeric or "True"/"False",
    ''' since CBool throws InvalidCastException on any other text.
    ''' </summary>
    Private Sub LoadSettingsFromRegistry()

        ' CBool parses the string "1" as a number and gives True, so options with a "1" fallback
        ' show when unset; options with "0" start hidden.
        BaziChart.ShowStemBranchStars = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "chkGanzhishsha", "1"))
        BaziChart.ShowMinorLuck = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "chkXiaoyun", "1"))
        BaziChart.ShowYearMonthFortune = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "chkliunianliuyue", "1"))
        BaziChart.ShowYearStars = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "chkliunianshensha", "1"))
        BaziChart.ShowYearInteractions = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "chkchonghe", "1"))
        BaziChart.ShowMajorJunctures = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "chkzhongdaguankou", "1"))
        BaziChart.ShowLifePalaceTrend = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "chkMinggong", "1"))
        BaziChart.ShowBoneWeight = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "chkChenggu", "1"))
        BaziChart.ShowYearLuckyDays = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "chkLiuNianJiRi", "1"))

        ' The "Fujia" values control extra report sections; most fall back to shown.
        BaziChart.ShowLifeHexagram = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaZhongshenGua", "1"))
        BaziChart.ShowYearFortuneStars = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaLNYCh_ShSh", "1"))
        BaziChart.ShowGuiguzi = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaGuiguzi", "1"))
        BaziChart.ShowPersonality = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaXingge", "1"))
        BaziChart.ShowMarriage = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaHunyin", "1"))
        BaziChart.ShowSiblings = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaXiongdijm", "1"))
        BaziChart.ShowChildren = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaZinv", "1"))
        BaziChart.ShowWealth = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaCaiyun", "1"))
        BaziChart.ShowCareer = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaShiye", "1"))
        BaziChart.ShowYizhangjing = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaYizhangjing", "1"))
        BaziChart.ShowElementPathology = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaWuxingBingli", "1"))
        BaziChart.ShowInheritanceAndParents = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaZuyefumu", "1"))
        BaziChart.ShowRemedies = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaHoutianbujiu", "1"))
        ' This option and ShowFanyinFuyinTable, AddToClientData, UseLateRatHour and
        ' UseZhongqiLifePalace are the ones that fall back to off.
        BaziChart.UseBriefYearFortune = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaJianpiliunian", "0"))

        BaziChart.ShowChildHurdles = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaXiaoerguansha", "1"))
        ' Each ten-year age band of the yearly fortune is switched separately, so turning one off
        ' hides only that band; all eight fall back to shown.
        BaziChart.ShowYearFortuneAges1To10 = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaLiunianyuncheng10", "1"))
        BaziChart.ShowYearFortuneAges11To20 = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaLiunianyuncheng20", "1"))
        BaziChart.ShowYearFortuneAges21To30 = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaLiunianyuncheng30", "1"))
        BaziChart.ShowYearFortuneAges31To40 = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaLiunianyuncheng40", "1"))
        BaziChart.ShowYearFortuneAges41To50 = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaLiunianyuncheng50", "1"))
        BaziChart.ShowYearFortuneAges51To60 = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaLiunianyuncheng60", "1"))
        BaziChart.ShowYearFortuneAges61To70 = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaLiunianyuncheng70", "1"))
        BaziChart.ShowYearFortuneAges71To80 = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaLiunianyuncheng80", "1"))
        BaziChart.ShowYearElementScores = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaLNWuxingfen", "1"))

        ' The table falls back to hidden while its ages list on the next line falls back to shown,
        ' so the two can be set independently.
        BaziChart.ShowFanyinFuyinTable = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "Fujiafanfuyin", "0"))
        BaziChart.ShowDayStemReading = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaRiganLunm", "1"))
        BaziChart.ShowFanyinFuyinAges = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiafanfuyinSuishu", "1"))
        BaziChart.AddToClientData = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaJiarukhzl", "0"))
        BaziChart.UseLateRatHour = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaYezishi", "0"))
        BaziChart.ShowNumberDestiny = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaShuzimy", "1"))
        BaziChart.ShowYearGanzhi = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaLiunianGZ", "1"))
        BaziChart.ShowPillarReading = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujianyrsLunming", "1"))
        BaziChart.UseZhongqiLifePalace = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaZhqiminggong", "0"))

        ' These three layout flags are read independently, and the text "true"/"false" converts
        ' through CBool. The fallbacks select the vertical year-left layout, but this method does
        ' not force only one of the three to be True.
        BaziChart.UseVerticalLayoutYearLeft = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "rdbBaZiDayunShuZY", "true"))
        BaziChart.UseVerticalLayoutYearRight = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "rdbBaZiDayunShuYZ", "false"))
        BaziChart.UseHorizontalLayout = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "rdbBaZiDayunHengPai", "false"))

        ' CSng("12") gives 12.0. A missing key gives CSng(Nothing) = 0, and the string is parsed
        ' with the current culture's decimal separator, so non-numeric text throws.
        BaziChart.DefaultScale = CSng(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "FujiaFontSize", "12"))

    End Sub


    ''' <summary>
    ''' Start-up: the calendar database, the start-up password, the program's folders, the saved
    ''' window, the input lists, the saved back colour, header and footer and records tree, the
    ''' registration, and the first chart. A refused password ends the program here.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The same key path is written out literally in LoadSettingsFromRegistry and in the
        ' CreateSubKey call below, so a change here must be made in all three places.
        Dim keyName As String = "HKEY_CURRENT_USER\Software\renvario .net\CalveDor221"
        ' The database is set up before the password check, so a refused login still leaves it in
        ' place; End below skips FormClosed and with it CleanupLockFile.
        DatabaseSetup.InitializeDatabase()
        ' The dialog is shown only when a start-up password is stored; an absent value takes the
        ' fallback and skips the login.
        If CStr(My.Computer.Registry.GetValue(keyName, "StartPass", "")) <> "" Then
            ' The menu caption changes to offer cancelling or changing the start-up password,
            ' since one is set.
            mnuDopass.Text = "取消或修改启动密码(&D)"
            ' ShowDialog blocks, so the flag on the next line is read only after the login window
            ' closes.
            frmLogin.ShowDialog()
            ' End stops the process at once without raising FormClosed. No window bounds or
            ' records list are saved, and the database file is not cleaned up.
            If Not BaziChart.ShowZodiac Then End
        End If
        ' The settings read on each build fall back to their defaults only when the key exists.
        My.Computer.Registry.CurrentUser.CreateSubKey("Software\renvario .net\CalveDor221")
        ' EmptyText is the help folder; records are PrefixText & "group.record.rtf", listed in SuffixText.
        BaziChart.EmptyText = My.Application.Info.DirectoryPath
        ' The trailing backslash lets a record's file name be appended directly to form its full
        ' path.
        BaziChart.PrefixText = BaziChart.EmptyText & "\Mulu\"
        BaziChart.SuffixText = BaziChart.EmptyText & "\Mulu.txt"
        LoadWindowBounds()
        LoadUserName()
        PopulateDateAndRegionItems()
        ' Only the red value is tested for presence. A missing green or blue becomes CInt(Nothing)
        ' = 0, and any component outside 0–255 makes Color.FromArgb throw ArgumentException.
        If Not My.Computer.Registry.GetValue(keyName, "BackColor_R", Nothing) Is Nothing Then
            CalendarOptions.R = CInt(My.Computer.Registry.GetValue(keyName, "BackColor_R", Nothing))
            CalendarOptions.G = CInt(My.Computer.Registry.GetValue(keyName, "BackColor_G", Nothing))
            CalendarOptions.B = CInt(My.Computer.Registry.GetValue(keyName, "BackColor_B", Nothing))
            ' The components stay in CalendarOptions as well as being applied to the print
            ' control's background.
            GetPrintControl.BackColor = Color.FromArgb(CalendarOptions.R, CalendarOptions.G, CalendarOptions.B)
        End If
        BaziChart.m_frmPersonalInfo()
        ' On the first run the Designer's groups become the saved list.
        System.IO.Directory.CreateDirectory(BaziChart.PrefixText)
        ' With "." as separator, a node's FullPath reads "group.record", which matches the dotted
        ' record file names in the folder.
        GetTreeView.PathSeparator = "."
        If Not System.IO.File.Exists(BaziChart.SuffixText) Then SaveMuluList()
        ' Both calls come after the folder is created and the list file is known to exist, so each
        ' finds them in place.
        assignrtfmingming()
        assigntotv()
        ' The machine code and the key 注册 stored sit with the owner's name that frmAboutBox reads.
        CalendarOptions.IsRegistered = BaziChart.VerifyRegistrationKey(CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\ExampleSoft\CalveDor221", "PCNB", "0")), CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\ExampleSoft\CalveDor221", "RegKey", "")))
        DisableControlsIfLocked()
        ' At start nothing is selected in the print control, so this normally leaves the
        ' copy-related items disabled.
        RefreshSelectionButtons()
        ' Runs last, once the lists, folders, colour and registration flag are all in place.
        LoadPresetLeiFeng()
    End Sub

    ''' <summary>
    ''' The working file is cleaned up last, after the window bounds and the records tree list are
    ''' saved.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Bounds are saved first so they persist even if the file cleanup after it throws.
        SaveWindowBounds()
        ' SaveMuluList runs at every close as well as on a first run at load.
        SaveMuluList()
        ' The database file is deleted only when the process count inside CleanupLockFile comes to
        ' exactly one.
        CleanupLockFile()
    End Sub

    ''' <summary>
    ''' Handles the primary button and is also called from the Exit menu. It saves the bounds and
    ''' cleans up before closing.
    ''' </summary>
    Private Sub ExitApplication(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrimaryButton.Click

        SaveWindowBounds()
        CleanupLockFile()
        ' Me.Close raises FormClosed synchronously, so frmMain_FormClosed saves the bounds and
        ' records list and calls CleanupLockFile again before End terminates the process.
        Me.Close()
        End
    End Sub
    ''' <summary>
    ''' Reuses the button handler with the button as sender; ExitApplication ignores both arguments.
    ''' </summary>
    Sub OnExitClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        ExitApplication(GetPrimaryButton, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Counts the running processes whose name equals _processName, then deletes the file at
    ''' DatabaseSetup.DatabasePath only if it exists and the count is exactly 1. For example, with
    ''' two copies running under that name the count reaches 2 and the file is kept for the other
    ''' copy.
    ''' </summary>
    Private Sub CleanupLockFile()
        Dim array As Process()
        ' GetProcesses returns a snapshot of every process on the local machine at this moment.
        array = System.Diagnostics.Process.GetProcesses

        For index As Integer = 0 To array.Length - 1
            ' BrowserProcess is a field, so after the loop it holds the last process in the array.
            BrowserProcess = array(index)


            ' Process.ProcessName has no ".exe" extension, so _processName must be stored without
            ' one to ever match.
            If _processName = BrowserProcess.ProcessName Then
                _matchingProcessCount = _matchingProcessCount + 1
            End If

        Next

        ' VB's And evaluates both sides; the count must equal 1 exactly, so a count of 0 also
        ' keeps the file.
        If File.Exists(DatabaseSetup.DatabasePath) And (_matchingProcessCount = 1) Then
            File.Delete(DatabaseSetup.DatabasePath)
        End If
    End Sub

    ''' <summary>
    ''' Only ever disables items, never enables them. When unregistered it turns off 22 menu items,
    ''' including MenuItem41, which triggers ResetToDefaults. A separate check disables MenuItem252
    ''' unless BaziChart.IsExpanded.
    ''' </summary>
    Sub DisableControlsIfLocked()
        If Not CalendarOptions.IsRegistered Then
            MenuItem29.Enabled = False
            MenuItem22.Enabled = False
            MenuItem35.Enabled = False
            MenuItem34.Enabled = False
            MenuItem23.Enabled = False
            MenuItem24.Enabled = False
            MenuItem26.Enabled = False
            MenuItem25.Enabled = False
            MenuItem27.Enabled = False
            MenuItem28.Enabled = False
            MenuItem30.Enabled = False
            MenuItem31.Enabled = False
            MenuItem32.Enabled = False
            MenuItem33.Enabled = False
            MenuItem36.Enabled = False
            MenuItem38.Enabled = False
            MenuItem39.Enabled = False
            MenuItem40.Enabled = False
            MenuItem37.Enabled = False
            MenuItem42.Enabled = False
            MenuItem43.Enabled = False
            MenuItem41.Enabled = False
        End If

        If Not BaziChart.IsExpanded Then
            MenuItem252.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Passes MenuItem10 as sender, but UpdateSelectionButtons ignores its arguments.
    ''' </summary>
    Private Sub RefreshSelectionButtons()

        UpdateSelectionButtons(MenuItem10, New System.EventArgs())


    End Sub

    ''' <summary>
    ''' Enables MenuItem12 and MenuItem13 together only while the print control has selected text.
    ''' Len returns 0 for both an empty string and Nothing, so either case disables them.
    ''' </summary>
    Sub UpdateSelectionButtons(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Len(GetPrintControl.SelectedText) = 0 Then
            MenuItem12.Enabled = False
            MenuItem13.Enabled = False
        Else
            MenuItem12.Enabled = True
            MenuItem13.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Loads one fixed sample birth into the shared BaziChart and BirthData fields that BuildChart
    ''' reads, and builds its chart. It is reachable only when registered, because
    ''' DisableControlsIfLocked turns MenuItem41 off otherwise.
    ''' </summary>
    Sub ResetToDefaults(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem41.Click

        ' The values mean male, solar calendar and not a leap month. Because the calendar is
        ' solar, the date below is read as a Gregorian date.
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"

        BaziChart.EnteredYear = 1887
        BaziChart.EnteredMonth = 10
        BaziChart.EnteredDay = 31

        ' A 24-hour time, so 12 with 20 minutes is 12:20 midday.
        BirthData.BirthHour = 12
        BirthData.BirthMinute = 20
        GetInputTextBox.Text = "蒋介石"
        ' The flag is set before BuildChart so the build sees it as active.
        _isActive = True
        BuildChart()
        ' When IsBuildAborted is True the print control is emptied, and the report save and pillar
        ' refresh are skipped.
        If BaziChart.IsBuildAborted = True Then
            ' Clearing the text means a failed sample build leaves no partial chart on screen.
            GetPrintControl.Text = ""
        Else
            SaveHighlightedReport()
            RefreshPillarTextBoxes()

        End If
    End Sub

    ''' <summary>
    ''' My.Forms returns the same default instance each time unless it is disposed. A form closed
    ''' after ShowDialog is hidden rather than disposed, so its control values carry over between
    ''' openings.
    ''' </summary>
    Sub ShowOptionsDialog(ByVal sender As System.Object, ByVal e As System.EventArgs)

        My.Forms.frmSettings.ShowDialog()
    End Sub


    ''' <summary>
    ''' Creates a separate non-modal window on each click, so several can be open at once, each with
    ''' its own state.
    ''' </summary>
    Sub OpenNewWindow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem192.Click

        Dim frm As New frmNewWindow
        ' The fallback title applies only when the new form comes with an empty caption.
        If frm.Text = "" Then
            frm.Text = "新窗口"
        End If
        frm.Show()

    End Sub

    ''' <summary>
    ''' Each reference-text handler passes a Chinese title for display and a content key that
    ''' selects the text. The two must stay paired, because the key alone decides what is loaded.
    ''' </summary>
    Sub ShowXinmingge(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Xinming.Click
        Dim title As String
        Dim contentName As String
        title = "心命歌"
        contentName = "xinmingge"
        LunarCalendarCalculator.ShowTextbookContent(title, contentName)
    End Sub

    ''' <summary>
    ''' Opens the FrmDwtAlcx default instance modally; the same instance rules as ShowOptionsDialog
    ''' apply.
    ''' </summary>
    Sub ShowHelpDialog(ByVal sender As Object, ByVal e As System.EventArgs)
        My.Forms.FrmDwtAlcx.ShowDialog()

    End Sub
    Sub ShowDizigui(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Dizigui.Click
        Dim title As String
        Dim contentName As String
        title = "弟子规"
        contentName = "Dizigui"
        LunarCalendarCalculator.ShowTextbookContent(title, contentName)
    End Sub
    Sub ShowTaishangGanying(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_TaishangGYP.Click
        Dim title As String
        Dim contentName As String
        title = "太上感应篇"
        contentName = "TaishangGYP"
        LunarCalendarCalculator.ShowTextbookContent(title, contentName)
    End Sub
    Sub ShowLiaofanSixun(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem07.Click
        Dim title As String
        Dim contentName As String
        title = "了凡四训"
        contentName = "liaofansixun"
        LunarCalendarCalculator.ShowTextbookContent(title, contentName)
    End Sub
    Sub ShowSanshiYinguoJing(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Sanshiyinguo.Click
        Dim title As String
        Dim contentName As String
        title = "三世因果经"
        contentName = "sanshiyinguojing"
        LunarCalendarCalculator.ShowTextbookContent(title, contentName)
    End Sub

    ''' <summary>
    ''' The software-protection regulations use the same title-and-key path as the classical texts.
    ''' </summary>
    Sub ShowSoftwareProtectionRules(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem312.Click
        Dim title As String
        Dim contentName As String
        title = "计算机软件保护条例"
        contentName = "softprotect"
        LunarCalendarCalculator.ShowTextbookContent(title, contentName)
    End Sub

    ''' <summary>
    ''' From here the title and key are passed as literals directly, with the same effect as the
    ''' local variables above.
    ''' </summary>
    Sub ShowWuxingShengKe(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_wuxingshengke.Click

        LunarCalendarCalculator.ShowTextbookContent("五行生克", "wuxingshk")
    End Sub

    Sub ShowWuxingZhiXing(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_wuxingzhixing.Click
        LunarCalendarCalculator.ShowTextbookContent("五行之性", "wuxingzhix")
    End Sub

    Sub ShowTianganDizhi(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_tiangandizhi.Click
        LunarCalendarCalculator.ShowTextbookContent("天干地支", "tiangandizhi")
    End Sub

    Sub ShowJiaziNayin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_jiazinayin.Click
        LunarCalendarCalculator.ShowTextbookContent("甲子纳音", "jiazinayin")
    End Sub

    Sub ShowYearPillar(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_painianzhu.Click
        LunarCalendarCalculator.ShowTextbookContent("排年柱", "painianzhu")
    End Sub

    Sub ShowMonthPillar(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_paiyuezhu.Click
        LunarCalendarCalculator.ShowTextbookContent("排月柱", "paiyuezhu")
    End Sub

    Sub ShowDayPillar(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_pairizhu.Click
        LunarCalendarCalculator.ShowTextbookContent("排日柱", "pairizhu")
    End Sub

    Sub ShowHourPillar(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_paishizhu.Click
        LunarCalendarCalculator.ShowTextbookContent("排时柱", "paishizhu")
    End Sub

    Sub ShowTianyuan(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_tianyuan.Click
        LunarCalendarCalculator.ShowTextbookContent("天元", "tianyuan")
    End Sub

    Sub ShowDiyuan(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_diyuan.Click
        LunarCalendarCalculator.ShowTextbookContent("地元", "diyuan")
    End Sub

    Sub ShowRenyuan(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_renyuan.Click
        LunarCalendarCalculator.ShowTextbookContent("人元", "renyuan")
    End Sub

    Sub ShowDayStemStrength(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_riganwangshuai.Click
        LunarCalendarCalculator.ShowTextbookContent("日干旺衰", "riganwsh")
    End Sub

    Sub ShowUseGodAndTaboo(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_yongshenxiji.Click
        LunarCalendarCalculator.ShowTextbookContent("用神喜忌", "yongshenxiji")
    End Sub

    Sub ShowTaiyuan(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_taiyuan.Click
        LunarCalendarCalculator.ShowTextbookContent("胎元", "taiyuan")
    End Sub

    Sub ShowMinggong(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_minggong.Click
        LunarCalendarCalculator.ShowTextbookContent("命宫", "minggong")
    End Sub

    Sub ShowDecadeFortunes(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_paidayun.Click
        LunarCalendarCalculator.ShowTextbookContent("排大运", "paidayun")
    End Sub

    Sub ShowTianyiNoble(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_tianyiguiren.Click
        LunarCalendarCalculator.ShowTextbookContent("天乙贵人", "tianyig")
    End Sub

    Sub ShowTaijiNoble(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_taijiguiren.Click
        LunarCalendarCalculator.ShowTextbookContent("太极贵人", "taijig")
    End Sub

    Sub ShowTiandeYuedeNoble(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_tianyuede.Click
        LunarCalendarCalculator.ShowTextbookContent("天德月德贵人", "tianyuedeg")
    End Sub

    Sub ShowSanqiNoble(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_sanqi.Click
        LunarCalendarCalculator.ShowTextbookContent("三奇贵人", "sanqig")
    End Sub

    Sub ShowWenchangNoble(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_wenchang.Click
        LunarCalendarCalculator.ShowTextbookContent("文昌贵人", "wenchangg")
    End Sub

    Sub ShowKuigangNoble(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_kuigang.Click
        LunarCalendarCalculator.ShowTextbookContent("魁罡贵人", "kuigangg")
    End Sub

    Sub ShowGuoyinNoble(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_guoyin.Click
        LunarCalendarCalculator.ShowTextbookContent("国印贵人", "guoying")
    End Sub
    Sub ShowXuetangCiguan(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_xuetangciguan.Click
        LunarCalendarCalculator.ShowTextbookContent("学堂词馆", "xuetangcg")
    End Sub

    Sub ShowYiMa(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_yima.Click
        LunarCalendarCalculator.ShowTextbookContent("驿马", "yinma")
    End Sub

    Sub ShowHuaGai(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_huagai.Click
        LunarCalendarCalculator.ShowTextbookContent("华盖", "huagai")
    End Sub

    Sub ShowJiangXing(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_jiangxing.Click
        LunarCalendarCalculator.ShowTextbookContent("将星", "jiangxing")
    End Sub

    Sub ShowJinYu(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_jinyu.Click
        LunarCalendarCalculator.ShowTextbookContent("金舆", "jinyu")
    End Sub

    Sub ShowJinShen(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_jinshen.Click
        LunarCalendarCalculator.ShowTextbookContent("金神", "jinshen")
    End Sub

    Sub ShowTianYi(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_tianyi.Click
        LunarCalendarCalculator.ShowTextbookContent("天医", "tianyi")
    End Sub

    Sub ShowLuShen(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_lushen.Click
        LunarCalendarCalculator.ShowTextbookContent("禄神", "lushen")
    End Sub

    Sub ShowGongLu(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_gonglu.Click
        LunarCalendarCalculator.ShowTextbookContent("拱禄", "gonglu")
    End Sub

    Sub ShowTianShe(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_tianshe.Click
        LunarCalendarCalculator.ShowTextbookContent("天赦", "tianshe")
    End Sub

    Sub ShowTianLuoDiWang(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_tianluodiwang.Click
        LunarCalendarCalculator.ShowTextbookContent("天罗地网", "tianluodw")
    End Sub

    Sub ShowYangRen(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_yangren.Click
        LunarCalendarCalculator.ShowTextbookContent("羊刃", "yangren")
    End Sub

    Sub ShowWangShen(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_wangshen.Click
        LunarCalendarCalculator.ShowTextbookContent("亡神", "wangshen")
    End Sub

    Sub ShowJieSha(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_jiesha.Click
        LunarCalendarCalculator.ShowTextbookContent("劫煞", "jiesha")
    End Sub

    Sub ShowZaiSha(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_zaisha.Click
        LunarCalendarCalculator.ShowTextbookContent("灾煞", "zaisha")
    End Sub
    Sub ShowGouJiaoSha(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_goujiaosha.Click
        LunarCalendarCalculator.ShowTextbookContent("勾绞煞", "goujiaosha")
    End Sub

    Sub ShowGuChengGuaSu(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_guchenguaxiu.Click
        LunarCalendarCalculator.ShowTextbookContent("孤辰寡宿", "guchengx")
    End Sub

    Sub ShowYuanChen(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_yuanchen.Click
        LunarCalendarCalculator.ShowTextbookContent("元辰", "yuanchen")
    End Sub

    Sub ShowKongWang(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_kongwang.Click
        LunarCalendarCalculator.ShowTextbookContent("空亡", "kongwang")
    End Sub

    Sub ShowShiEDaBai(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_shierdabai.Click
        LunarCalendarCalculator.ShowTextbookContent("十恶大败", "shiedb")
    End Sub

    Sub ShowXianChi(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_xianchi.Click
        LunarCalendarCalculator.ShowTextbookContent("咸池", "xianchi")
    End Sub

    Sub ShowGuLuanSha(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_guluansha.Click
        LunarCalendarCalculator.ShowTextbookContent("孤鸾煞", "guluansh")
    End Sub

    Sub ShowYinYangChaCuo(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_yinyangchacuo.Click
        LunarCalendarCalculator.ShowTextbookContent("阴阳差错", "yinyangchc")
    End Sub

    Sub ShowSiFei(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_sifei.Click
        LunarCalendarCalculator.ShowTextbookContent("四废", "sifei")
    End Sub

    ''' <summary>
    ''' A single content key serves a title that names three related items.
    ''' </summary>
    Sub ShowPiMa(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_pima.Click
        LunarCalendarCalculator.ShowTextbookContent("披麻、吊客、丧门", "pima")
    End Sub

    ''' <summary>
    ''' Private and without event parameters, so it is reached by a direct call rather than a menu
    ''' Handles clause.
    ''' </summary>
    Private Sub ShowFanYinFuYin()
        LunarCalendarCalculator.ShowTextbookContent("反吟伏吟", "fanyinfuyin")
    End Sub

    ''' <summary>
    ''' One key covers a title that names two items.
    ''' </summary>
    Sub ShowHongLuan(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_hongluan.Click
        LunarCalendarCalculator.ShowTextbookContent("红鸾、天喜", "hongluan")
    End Sub

    ''' <summary>
    ''' The sixty day pairs of the jiazi cycle are shown as one text.
    ''' </summary>
    Sub ShowLiushijiaziGanZhi(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_LiushijiaziGZ.Click
        LunarCalendarCalculator.ShowTextbookContent("六十日甲子干支信息", "LiushijiaziGZ")
    End Sub

    Sub ShowShishenTexing(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_ShishenTexing.Click
        LunarCalendarCalculator.ShowTextbookContent("十神特性诀", "Shishentexing")
    End Sub

    Sub ShowShishenUsage(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_ShishenYF.Click
        LunarCalendarCalculator.ShowTextbookContent("十神用法", "ShishenYF")
    End Sub

    Sub ShowLiushiriUsage(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Liushiri.Click
        LunarCalendarCalculator.ShowTextbookContent("六十日用法诗诀", "Liushiri")
    End Sub

    Sub ShowShishenEssay(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Shishenzhuanlun.Click
        LunarCalendarCalculator.ShowTextbookContent("十神专论", "Shishenzhuanlun")
    End Sub

    Sub ShowMinggongForecast(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_YuceMinggong.Click
        LunarCalendarCalculator.ShowTextbookContent("预测命宫诗诀", "YuceMinggong")

    End Sub

    ''' <summary>
    ''' The handlers from here to the end are attached to numbered menu objects. The object name
    ''' gives no clue to the text shown, so only the key passed tells which entry opens which text.
    ''' </summary>
    Sub ShowBaizhangKejiaSong(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot4.Click
        LunarCalendarCalculator.ShowTextbookContent("百章论科甲歌", "baizhanglkjg")
    End Sub

    Sub ShowBiyuanFu(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntryFourteen.Click
        LunarCalendarCalculator.ShowTextbookContent("碧渊赋", "biyuanfu")
    End Sub

    Sub ShowDitiansui(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntryOne.Click
        LunarCalendarCalculator.ShowTextbookContent("滴天髓", "ditiansui")
    End Sub

    Sub ShowJieqiDuan(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntryFifteen.Click
        LunarCalendarCalculator.ShowTextbookContent("节气断", "jieqiduan")
    End Sub

    Sub ShowJinyuFu(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntrySixteen.Click
        LunarCalendarCalculator.ShowTextbookContent("金玉赋", "jinyufu")
    End Sub

    Sub ShowJishanPian(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntryEleven.Click
        LunarCalendarCalculator.ShowTextbookContent("善继篇", "jishanpian")
    End Sub

    Sub ShowLuoyiFu(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntryTwentyFive.Click
        LunarCalendarCalculator.ShowTextbookContent("络绎赋", "luoyifu")
    End Sub

    Sub ShowMingtongFu(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntrySeventeen.Click
        LunarCalendarCalculator.ShowTextbookContent("明通赋", "mingtongfu")
    End Sub

    Sub ShowNvmingJingweiPian(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot6.Click
        LunarCalendarCalculator.ShowTextbookContent("女命泾渭篇", "nvmingjwp")
    End Sub

    Sub ShowRenjianLun(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntryThirtyOne.Click
        LunarCalendarCalculator.ShowTextbookContent("人鉴论", "renjianlun")
    End Sub

    Sub ShowSanmingZhimiFu(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntryTwentyNine.Click
        LunarCalendarCalculator.ShowTextbookContent("三命指谜赋", "sanmingzhmf")
    End Sub

    Sub ShowTianyuanFuAnnotation(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntryTwentySeven.Click
        LunarCalendarCalculator.ShowTextbookContent("天元赋注解", "tianyuanfuzhujie")
    End Sub

    Sub ShowTianyuanYiZiGe(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot5.Click
        LunarCalendarCalculator.ShowTextbookContent("天元一字歌", "tianyuanyizige")
    End Sub

    Sub ShowWanjinFu(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntryEighteen.Click
        LunarCalendarCalculator.ShowTextbookContent("万金赋", "wanjinfu")
    End Sub

    Sub ShowWuxingShengKeFu(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntryTwentyEight.Click
        LunarCalendarCalculator.ShowTextbookContent("五行生克赋", "wuxingshkufu")
    End Sub

    Sub ShowWuxingYuanliXiaoxiFu(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntryThirty.Click
        LunarCalendarCalculator.ShowTextbookContent("五行原理消息赋", "wuxingylxxf")
    End Sub

    ''' <summary>
    ''' Menu_xianglunwuxing is a named menu object, unlike the numbered entries around it.
    ''' </summary>
    Sub ShowXiangLunWuxing(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_xianglunwuxing.Click
        LunarCalendarCalculator.ShowTextbookContent("详论五行", "xianglunwuxing")
    End Sub

    Sub ShowXiangxinFu(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntryTwentyThree.Click
        LunarCalendarCalculator.ShowTextbookContent("相心赋", "xiangxinfu")
    End Sub

    Sub ShowXiaoxiFu(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntryNineteen.Click
        LunarCalendarCalculator.ShowTextbookContent("消息赋", "xiaoxifu")
    End Sub

    Sub ShowXijiPian(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntryThirtyTwo.Click
        LunarCalendarCalculator.ShowTextbookContent("喜忌篇", "xijipian")
    End Sub

    Sub ShowXingjiaShiyao(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_xingjiashiyao.Click
        LunarCalendarCalculator.ShowTextbookContent("星家十要", "xingjiashiyao")
    End Sub

    Sub ShowXinjingGe(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntryTen.Click
        LunarCalendarCalculator.ShowTextbookContent("心境歌", "xinjingge")
    End Sub

    Sub ShowXuanjiFu(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntryTwentySix.Click
        LunarCalendarCalculator.ShowTextbookContent("玄机赋", "xuanjifu")
    End Sub

    Sub ShowYaoxiangFu(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntryTwentyOne.Click
        LunarCalendarCalculator.ShowTextbookContent("妖祥赋", "yaoxiangfu")
    End Sub

    Sub ShowYouweiFu(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntryTwentyFour.Click
        LunarCalendarCalculator.ShowTextbookContent("幽微赋", "youweifu")
    End Sub

    ''' <summary>
    ''' Follows the same title-and-key pattern as the other numbered menu entries.
    ''' </summary>
    Sub ShowYuanliFu(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEntryTwenty.Click
        LunarCalendarCalculator.ShowTextbookContent("原理赋", "yuanlifu")
    End Sub

End Class
