' Fills the main form's birth inputs from fixed presets or typed text, rebuilds the chart, and
' opens helper windows and a report viewer. Each preset handler writes the same BaziChart and
' BirthData fields, marks the form active, labels the input box and calls BuildChart. Unless
' BaziChart.IsBuildAborted is set, it then saves the highlighted report and copies the date and
' time back into the combo boxes. PromptBirthDate and every Enter-key handler go through
' GetFourthButton.PerformClick instead, so they rebuild through that button's Click handler rather
' than calling BuildChart directly. ShowHighlightedChartWindow reads BaziChart.PengZuText after a
' build and colours its labelled sections in a new window, while LoadReferenceTables fills
' BaziChart.NayinText with two fixed lookup tables.
Partial Friend Class frmMain
    Inherits Form

    ''' <summary>
    ''' Each preset overwrites the same fields: gender, CalendarTypeText, LeapMonthText,
    ''' EnteredYear/Month/Day, BirthHour and BirthMinute. EnteredHour, EnteredMinute,
    ''' EnteredGenderCode, EnteredLeapMonthCode and EnteredCalendarCode are not touched, so they keep
    ''' whatever the previous chart or PromptBirthDate left in them.
    ''' </summary>
    Public Sub ApplyPresetChenGuofu(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem46.Click
        ' Gender2 is stored as text: "男" here and in most presets, and "女" only in
        ' ApplyPresetMarilyn and ApplyPresetElizabethII.
        BaziChart.Gender2 = "男"
        ' Calendar type and leap-month flag are also stored as text, and every preset passes the
        ' same two values, "阳" and "否".
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        ' Year, month and day go into BaziChart, but hour and minute go into BirthData, so
        ' changing how a preset stores its time means touching both objects.
        BaziChart.EnteredYear = 1892
        BaziChart.EnteredMonth = 10
        BaziChart.EnteredDay = 27
        ' Every preset uses BirthMinute = 20; only BirthHour varies between presets.
        BirthData.BirthHour = 16
        BirthData.BirthMinute = 20
        ' The flag and the input-box label are both set before BuildChart, so they are already in
        ' place when the build runs.
        _isActive = True
        GetInputTextBox.Text = "陈果夫"
        ' BuildChart is called directly here, while PromptBirthDate clicks GetFourthButton
        ' instead, so the two paths can differ if that button's handler does more than BuildChart.
        Call BuildChart()
        ' When IsBuildAborted is set, the print control is cleared and the report is neither saved
        ' nor copied back into the combo boxes.
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            ' Saving happens before the combo boxes are refreshed, and both steps run only after a
            ' build that was not aborted.
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Same year as ApplyPresetChenGuofu (1892) with a later date, 11-16, and BirthHour 12.
    ''' </summary>
    Public Sub ApplyPresetGuoMoruo(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem47.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1892
        BaziChart.EnteredMonth = 11
        BaziChart.EnteredDay = 16
        BirthData.BirthHour = 12
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "郭沫若"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Date 1896-03-22 with BirthHour 20; ApplyPresetMaodun uses the same year with 07-05 and hour
    ''' 22.
    ''' </summary>
    Public Sub ApplyPresetHeLong(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem48.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1896
        BaziChart.EnteredMonth = 3
        BaziChart.EnteredDay = 22
        BirthData.BirthHour = 20
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "贺龙"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Date 1901-08-26 at hour 8, which is the BirthHour used most often among the presets.
    ''' </summary>
    Public Sub ApplyPresetChenYi(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem49.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1901
        BaziChart.EnteredMonth = 8
        BaziChart.EnteredDay = 26
        BirthData.BirthHour = 8
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "陈毅"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Date 1904-07-29 at BirthHour 8.
    ''' </summary>
    Public Sub ApplyPresetChenBoda(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem50.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1904
        BaziChart.EnteredMonth = 7
        BaziChart.EnteredDay = 29
        BirthData.BirthHour = 8
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "陈伯达"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Date 1886-12-01, the earliest EnteredYear used by any preset.
    ''' </summary>
    Public Sub ApplyPresetZhuDe(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem51.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1886
        BaziChart.EnteredMonth = 12
        BaziChart.EnteredDay = 1
        BirthData.BirthHour = 8
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "朱德"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Date 1963-04-26 at hour 8; 1963 is the latest EnteredYear used by any preset.
    ''' </summary>
    Public Sub ApplyPresetLiLianjie(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem52.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1963
        BaziChart.EnteredMonth = 4
        BaziChart.EnteredDay = 26
        BirthData.BirthHour = 8
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "李连杰"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Date 1935-04-25 at BirthHour 8.
    ''' </summary>
    Public Sub ApplyPresetLiAo(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem53.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1935
        BaziChart.EnteredMonth = 4
        BaziChart.EnteredDay = 25
        BirthData.BirthHour = 8
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "李敖"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Date 1923-01-15 with BirthHour 3, the same hour as ApplyPresetLiJiacheng.
    ''' </summary>
    Public Sub ApplyPresetLiDenghui(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem54.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1923
        BaziChart.EnteredMonth = 1
        BaziChart.EnteredDay = 15
        BirthData.BirthHour = 3
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "李登辉"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Date 1936-08-27 at BirthHour 20.
    ''' </summary>
    Public Sub ApplyPresetLianZhan(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem55.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1936
        BaziChart.EnteredMonth = 8
        BaziChart.EnteredDay = 27
        BirthData.BirthHour = 20
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "连战"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Date 1928-06-13 with BirthHour 3.
    ''' </summary>
    Public Sub ApplyPresetLiJiacheng(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem56.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1928
        BaziChart.EnteredMonth = 6
        BaziChart.EnteredDay = 13
        BirthData.BirthHour = 3
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "李嘉诚"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Date 1911-02-06 with BirthHour 2, the same hour ApplyPresetElizabethII uses.
    ''' </summary>
    Public Sub ApplyPresetReagan(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem57.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1911
        BaziChart.EnteredMonth = 2
        BaziChart.EnteredDay = 6
        BirthData.BirthHour = 2
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "里根"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Date 1917-05-29 with BirthHour 14.
    ''' </summary>
    Public Sub ApplyPresetKennedy(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem58.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1917
        BaziChart.EnteredMonth = 5
        BaziChart.EnteredDay = 29
        BirthData.BirthHour = 14
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "肯尼迪"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Date 1924-06-12 with BirthHour 12.
    ''' </summary>
    Public Sub ApplyPresetBush(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem59.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1924
        BaziChart.EnteredMonth = 6
        BaziChart.EnteredDay = 12
        BirthData.BirthHour = 12
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "布什"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Bound to Menu_LittleBuShi rather than a numbered menu item; its date matches
    ''' ApplyPresetStallone.
    ''' </summary>
    Public Sub ApplyPresetXiaoBush(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_LittleBuShi.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1946
        BaziChart.EnteredMonth = 7
        BaziChart.EnteredDay = 6
        BirthData.BirthHour = 8
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "小布什"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Bound to Menu_Hittle; date 1889-04-20 with BirthHour 18, the same hour as
    ''' ApplyPresetQuQiubai.
    ''' </summary>
    Public Sub ApplyPresetHitler(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Hittle.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1889
        BaziChart.EnteredMonth = 4
        BaziChart.EnteredDay = 20
        BirthData.BirthHour = 18
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "希特勒"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Bound to Menu_MaoDun; date 1896-07-05 with BirthHour 22, the highest hour any preset uses.
    ''' </summary>
    Public Sub ApplyPresetMaodun(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_MaoDun.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1896
        BaziChart.EnteredMonth = 7
        BaziChart.EnteredDay = 5
        BirthData.BirthHour = 22
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "茅盾"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Date 1899-01-29 with BirthHour 18.
    ''' </summary>
    Public Sub ApplyPresetQuQiubai(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_QuQiuBai.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1899
        BaziChart.EnteredMonth = 1
        BaziChart.EnteredDay = 29
        BirthData.BirthHour = 18
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "瞿秋白"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub


    ''' <summary>
    ''' Shares EnteredYear with ApplyPresetLiLianjie (1963); the other values differ.
    ''' </summary>
    Public Sub ApplyPresetJordan(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_QiaoDan.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1963
        BaziChart.EnteredMonth = 2
        BaziChart.EnteredDay = 17
        BirthData.BirthHour = 10
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "乔丹"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Same EnteredYear/Month/Day as ApplyPresetXiaoBush (1946, 7, 6); only Hour differs (20 here, 8
    ''' there).
    ''' </summary>
    Public Sub ApplyPresetStallone(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_ShiTaiLong.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1946
        BaziChart.EnteredMonth = 7
        BaziChart.EnteredDay = 6
        BirthData.BirthHour = 20
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "史泰龙"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' One of the two presets that set Gender2 to "女"; date 1926-06-01 at hour 10, the same year as
    ''' ApplyPresetElizabethII.
    ''' </summary>
    Public Sub ApplyPresetMarilyn(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_MarryLian.Click
        BaziChart.Gender2 = "女"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1926
        BaziChart.EnteredMonth = 6
        BaziChart.EnteredDay = 1
        BirthData.BirthHour = 10
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "玛丽莲·梦露"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    ''' <summary>
    ''' Date 1926-04-21 at hour 2, with Gender2 set to "女".
    ''' </summary>
    Public Sub ApplyPresetElizabethII(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_YiLiShaBai.Click
        BaziChart.Gender2 = "女"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1926
        BaziChart.EnteredMonth = 4
        BaziChart.EnteredDay = 21
        BirthData.BirthHour = 2
        BirthData.BirthMinute = 20
        _isActive = True
        GetInputTextBox.Text = "伊利沙白女王二世"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            GetPrintControl.Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    ''' <summary>
    ''' Passes the form's handle as owner window and show command 0 to the ANSI shell call; no
    ''' Handles clause is attached to this method.
    ''' </summary>
    Public Sub OpenHomepage(ByVal sender As Object, ByVal e As System.EventArgs)
        CalendarOptions.ShellExecuteA(Me.Handle.ToInt32(), "open", "http://www.elravex.example", Nothing, Nothing, 0)
    End Sub


    ''' <summary>
    ''' Show returns as soon as the modeless form is displayed, so the wait cursor covers only its
    ''' loading, not its use. My.Forms returns the same default instance on each click until that
    ''' instance is disposed.
    ''' </summary>
    Public Sub OpenPrimaryWindow(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem222.Click
        Me.Cursor = Cursors.WaitCursor
        My.Forms.frmPaiBazi.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Uses the modeless default instance, so a second click while the form is open shows the
    ''' existing form rather than a new one.
    ''' </summary>
    Private Sub OpenLiushijiazishu(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem202.Click
        My.Forms.frmLiushijiazishu.Show()
    End Sub

    ''' <summary>
    ''' Modal, so the handler returns only after the settings dialog closes; nothing is reread here
    ''' afterwards.
    ''' </summary>
    Public Sub ShowSettingsDialog(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem232.Click
        My.Forms.frmSettings.ShowDialog()
    End Sub
    ''' <summary>
    ''' Resize also fires when the window is minimised or restored, which is when
    ''' HandleResizeState's WindowState check applies.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call HandleResizeState()
    End Sub

    Public Sub HandleResizeState()
        If Me.WindowState = FormWindowState.Minimized Then

        End If
    End Sub


    ''' <summary>
    ''' Enter (character code 13) in ComboBox6 clicks GetFourthButton synchronously, so the chart is
    ''' rebuilt from whatever the controls hold at that moment. The character is written back
    ''' unchanged and is not marked handled, so the control still receives it afterwards.
    ''' </summary>
    Private Sub HandleEnterKeyPressBox1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox6.KeyPress
        Dim keyAscii As Integer
        keyAscii = AscW(e.KeyChar)
        If keyAscii = 13 Then
            Me.GetFourthButton.PerformClick()
        End If
        ' keyAscii is never changed between AscW and ChrW, so this round trip leaves KeyChar as it
        ' was. Handled becomes true only when the key typed was itself character 0.
        e.KeyChar = ChrW(keyAscii)
        If keyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same Enter-to-GetFourthButton rule as HandleEnterKeyPressBox1, bound to ComboBox5.
    ''' </summary>
    Private Sub HandleEnterKeyPressBox2(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox5.KeyPress
        Dim keyAscii As Integer
        keyAscii = AscW(e.KeyChar)
        If keyAscii = 13 Then
            Me.GetFourthButton.PerformClick()
        End If
        e.KeyChar = ChrW(keyAscii)
        If keyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same Enter rule, bound to ComboBox4.
    ''' </summary>
    Private Sub HandleEnterKeyPressBox3(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox4.KeyPress
        Dim keyAscii As Integer
        keyAscii = AscW(e.KeyChar)
        If keyAscii = 13 Then
            Me.GetFourthButton.PerformClick()
        End If
        e.KeyChar = ChrW(keyAscii)
        If keyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same Enter rule, bound to ComboBox2.
    ''' </summary>
    Private Sub HandleEnterKeyPressBox4(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox2.KeyPress
        Dim keyAscii As Integer
        keyAscii = AscW(e.KeyChar)
        If keyAscii = 13 Then
            Me.GetFourthButton.PerformClick()
        End If
        e.KeyChar = ChrW(keyAscii)
        If keyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same Enter rule, bound to ComboBox3.
    ''' </summary>
    Private Sub HandleEnterKeyPressBox5(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox3.KeyPress
        Dim keyAscii As Integer
        keyAscii = AscW(e.KeyChar)
        If keyAscii = 13 Then
            Me.GetFourthButton.PerformClick()
        End If
        e.KeyChar = ChrW(keyAscii)
        If keyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same Enter rule for InputTextBox, so Enter in the name box also triggers a rebuild.
    ''' </summary>
    Private Sub HandleEnterKeyPressBox6(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles InputTextBox.KeyPress
        Dim keyAscii As Integer
        keyAscii = AscW(e.KeyChar)
        If keyAscii = 13 Then
            Me.GetFourthButton.PerformClick()
        End If
        e.KeyChar = ChrW(keyAscii)
        If keyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same Enter rule, bound to ComboBox1.
    ''' </summary>
    Private Sub HandleEnterKeyPressBox7(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        Dim keyAscii As Integer
        keyAscii = AscW(e.KeyChar)
        If keyAscii = 13 Then
            Me.GetFourthButton.PerformClick()
        End If
        e.KeyChar = ChrW(keyAscii)
        If keyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same Enter rule, bound to ComboBox0.
    ''' </summary>
    Private Sub HandleEnterKeyPressBox8(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox0.KeyPress
        Dim keyAscii As Integer
        keyAscii = AscW(e.KeyChar)
        If keyAscii = 13 Then
            Me.GetFourthButton.PerformClick()
        End If
        e.KeyChar = ChrW(keyAscii)
        If keyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same Enter rule, bound to TextBox0.
    ''' </summary>
    Private Sub HandleEnterKeyPressBox9(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox0.KeyPress
        Dim keyAscii As Integer
        keyAscii = AscW(e.KeyChar)
        If keyAscii = 13 Then
            Me.GetFourthButton.PerformClick()
        End If
        e.KeyChar = ChrW(keyAscii)
        If keyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' "mailto:" with no address asks the shell to open the default mail client with a blank
    ''' message. The working directory is the application folder, and show command 1 means normal
    ''' display.
    ''' </summary>
    Public Sub ComposeEmail(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        CalendarOptions.ShellExecuteA(Me.Handle.ToInt32(), "Open", "mailto:", "", My.Application.Info.DirectoryPath, 1)
    End Sub

    ''' <summary>
    ''' The window title depends only on whether PengZuText is empty: non-empty text gives "八字大运信息",
    ''' and empty text gives "新窗口" over an empty editor. The form is shown before any colouring, and
    ''' each block below colours only the first match of its label.
    ''' </summary>
    Private Sub ShowHighlightedChartWindow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondButton.Click
        Dim frm As New frmNewWindow()
        If Len(BaziChart.PengZuText) <> 0 Then
            frm.Text = "八字大运信息"
        Else
            frm.Text = "新窗口"
        End If
        frm.Editor.Text = BaziChart.PengZuText
        frm.Show()
        Dim pos As Integer
        ' InStr is 1-based and returns 0 when the label is missing, while SelectionStart is
        ' 0-based, hence pos - 1. The fixed length 30 covers the label plus the text after it, so
        ' if that text changes length, the red span no longer ends where the section does.
        pos = InStr(frm.Editor.Text, "八字：")
        If pos <> 0 Then
            frm.Editor.SelectionStart = pos - 1
            frm.Editor.SelectionLength = 30
            frm.Editor.SelectionColor = Color.Red
        End If
        ' Same pattern, with a fixed red span of 34 characters starting at the label.
        pos = InStr(frm.Editor.Text, "大运：")
        If pos <> 0 Then
            frm.Editor.SelectionStart = pos - 1
            frm.Editor.SelectionLength = 34
            frm.Editor.SelectionColor = Color.Red
        End If
        ' Blue span of 42 characters from the start of the label.
        pos = InStr(frm.Editor.Text, "四柱纳音：")
        If pos <> 0 Then
            frm.Editor.SelectionStart = pos - 1
            frm.Editor.SelectionLength = 42
            frm.Editor.SelectionColor = Color.Blue
        End If
        ' Red span of 46 characters. Spans are applied in this order, so where two overlap, the
        ' later colour wins.
        pos = InStr(frm.Editor.Text, "胎元：")
        If pos <> 0 Then
            frm.Editor.SelectionStart = pos - 1
            frm.Editor.SelectionLength = 46
            frm.Editor.SelectionColor = Color.Red
        End If

        ' The span length comes from the searched text itself, so it stays exact whatever
        ' BaZiPatternDeterminer.TimeLabel holds.
        pos = InStr(frm.Editor.Text, BaZiPatternDeterminer.TimeLabel)
        If pos <> 0 Then
            frm.Editor.SelectionStart = pos - 1
            frm.Editor.SelectionLength = Len(BaZiPatternDeterminer.TimeLabel)
            frm.Editor.SelectionColor = Color.Blue
        End If

        ' Same self-sized rule, applied to FengShuiInfo.YearlyGuaText.
        pos = InStr(frm.Editor.Text, FengShuiInfo.YearlyGuaText)
        If pos <> 0 Then
            frm.Editor.SelectionStart = pos - 1
            frm.Editor.SelectionLength = Len(FengShuiInfo.YearlyGuaText)
            frm.Editor.SelectionColor = Color.Blue
        End If

        ' Length 7 is exactly the label's seven characters, so only the heading turns red, not the
        ' figures after it.
        pos = InStr(frm.Editor.Text, "大运流年小运：")
        If pos <> 0 Then
            frm.Editor.SelectionStart = pos - 1
            frm.Editor.SelectionLength = 7
            frm.Editor.SelectionColor = Color.Red
        End If
        ' Searches for the label "年柱：" but colours Len(StarRules.StarSummary) characters from
        ' there. The two texts must start at the same place for the colour to fit.
        pos = InStr(frm.Editor.Text, "年柱：")
        If pos <> 0 Then
            frm.Editor.SelectionStart = pos - 1
            frm.Editor.SelectionLength = Len(StarRules.StarSummary)
            frm.Editor.SelectionColor = Color.Blue
        End If
        ' As in the year-pillar block, the searched label and the coloured length come from
        ' different texts, so the span fits only when StarRules.StarNotes begins at this label.
        pos = InStr(frm.Editor.Text, "常用神煞：")
        If pos <> 0 Then
            frm.Editor.SelectionStart = pos - 1
            frm.Editor.SelectionLength = Len(StarRules.StarNotes)
            frm.Editor.SelectionColor = Color.Blue
        End If
        ' Length 8 matches this heading exactly. LoadReferenceTables writes the heading into
        ' NayinText, so it is coloured only if that text is part of PengZuText.
        pos = InStr(frm.Editor.Text, "六十甲子纳音表：")
        If pos <> 0 Then
            frm.Editor.SelectionStart = pos - 1
            frm.Editor.SelectionLength = 8
            frm.Editor.SelectionColor = Color.Red
        End If
        ' Length 11 matches the eleven characters of this second heading, which
        ' LoadReferenceTables also writes.
        pos = InStr(frm.Editor.Text, "十天干五行生旺死绝表：")
        If pos <> 0 Then
            frm.Editor.SelectionStart = pos - 1
            frm.Editor.SelectionLength = 11
            frm.Editor.SelectionColor = Color.Red
        End If
        ' Once every colour span is applied, the selection is collapsed at position 0, which
        ' leaves the caret at the top with nothing highlighted.
        frm.Editor.SelectionStart = 0
        frm.Editor.SelectionLength = 0
    End Sub

    Public Sub ShowOptionsDialog3(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        My.Forms.FavouredGodsForm.ShowDialog()
        ' ShowDialog blocks, so this reads the flag as the dialog left it. The chart is rebuilt
        ' only when HasChosenFavouredGods is on.
        If BaziChart.HasChosenFavouredGods = True Then
            ' Goes through the same button click that PromptBirthDate and the Enter handlers use.
            Call GetFourthButton.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The menu text decides which dialog opens and must match exactly, including the "(&amp;D)"
    ''' accelerator marker; any other text opens neither dialog. The menu text is not changed here.
    ''' </summary>
    Public Sub ToggleStartupPassword(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem242.Click
        If MenuItem242.Text = "设置启动密码(&D)" Then
            My.Forms.frmSetPass.ShowDialog()
        ElseIf MenuItem242.Text = "取消或修改启动密码(&D)" Then
            My.Forms.frmCancelPass.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Modal help dialog; no Handles clause is attached to this method.
    ''' </summary>
    Public Sub ShowHelpDialog2(ByVal sender As Object, ByVal e As System.EventArgs)
        My.Forms.frmClientHelp.ShowDialog()
    End Sub

    ''' <summary>
    ''' Bounds are skipped while minimised because Width, Height, Left and Top then describe the
    ''' minimised window rather than its normal placement; a maximised window is saved at its
    ''' maximised size. Each value goes into one current-user registry key as a string, in four
    ''' separate writes.
    ''' </summary>
    Private Sub SaveWindowBounds()
        If Me.WindowState <> FormWindowState.Minimized Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "MainWidth", CStr(Me.Width))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "MainHeight", CStr(Me.Height))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "MainLeft", CStr(Me.Left))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "MainTop", CStr(Me.Top))
        End If
    End Sub

    Public Sub PromptBirthDate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim prompt As String
        Dim title As String
        Dim default_value As String
        Dim narrowText As String
        ' The prompt's two examples give the reply layout: a leading 1 or 0 for solar or lunar,
        ' then year, month, day, hour and minute, then a gender digit, with one extra trailing
        ' field in the lunar example.
        prompt = "输入出生日期时间"
        prompt = prompt + vbCrLf + "如：1 1997 12 2 13 40 1（阳历1997年12月2日13点40分，男性）"
        prompt = prompt + vbCrLf + "    0 1997 12 2 13 40 0 0（阴历1997年12月2日13点40分，女性）"
        title = "输入生日"
        ' The previous reply is offered as the default, so the user edits the last input instead
        ' of retyping it.
        default_value = BaziChart.BirthInputText
        ' All eight Entered fields are zeroed before the dialog opens, so a reply rejected below
        ' leaves them at 0 rather than at the last chart's values.
        BaziChart.EnteredCalendarCode = 0
        BaziChart.EnteredYear = 0
        BaziChart.EnteredMonth = 0
        BaziChart.EnteredDay = 0
        BaziChart.EnteredHour = 0
        BaziChart.EnteredMinute = 0
        BaziChart.EnteredGenderCode = 0
        BaziChart.EnteredLeapMonthCode = 0
        ' Cancel or an empty reply stores an empty BirthInputText. The fields above stay zeroed,
        ' and the next prompt starts with an empty default.
        BaziChart.BirthInputText = InputBox(prompt, title, default_value)
        ' Replies of two characters or fewer skip parsing entirely.
        If Len(BaziChart.BirthInputText) > 2 Then
            ' vbNarrow converts full-width characters, such as digits and spaces typed through a
            ' Chinese input method, to their half-width forms before ParseBirthInput reads them.
            narrowText = StrConv(BaziChart.BirthInputText, vbNarrow)
            BaziChart.ParseBirthInput(narrowText)
            ' The radio buttons, check box and combo boxes are updated, and the chart rebuilt,
            ' only when IsBirthInputValid is set after parsing.
            If BaziChart.IsBirthInputValid = True Then
                ' A calendar code of 1 selects the third radio button; 0 or any other value
                ' selects the fourth.
                If (BaziChart.EnteredCalendarCode = 1) Then
                    GetThirdRadioButton.Checked = True
                Else
                    GetFourthRadioButton.Checked = True
                End If
                ' Same rule as above: EnteredGenderCode = 1 selects the second button, anything else the
                ' first.
                If (BaziChart.EnteredGenderCode = 1) Then
                    GetSecondRadioButton.Checked = True
                Else
                    GetFirstRadioButton.Checked = True
                End If
                ' Only a code of exactly 1 ticks the option check box; any other value clears it,
                ' so a tick from an earlier entry is not kept.
                If (BaziChart.EnteredLeapMonthCode = 1) Then
                    GetOptionCheckBox.Checked = True
                Else
                    GetOptionCheckBox.Checked = False
                End If
                ' Integer fields are assigned to Text by implicit conversion, so 1997 becomes
                ' "1997".
                GetComboBox6.Text = BaziChart.EnteredYear
                GetComboBox5.Text = BaziChart.EnteredMonth
                GetComboBox4.Text = BaziChart.EnteredDay
                ' Here combo boxes 2 and 3 take EnteredHour and EnteredMinute. RefreshPillarTextBoxes
                ' fills the same boxes from TrueSolarHour and TrueSolarMinute instead.
                GetComboBox2.Text = BaziChart.EnteredHour
                GetComboBox3.Text = BaziChart.EnteredMinute
                ' The rebuild is triggered only after every control above has been set from the
                ' parsed reply.
                Call GetFourthButton.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Modeless default instance, shown without waiting for it to close.
    ''' </summary>
    Public Sub ShowAnalysisWindow(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        My.Forms.frmSearch.Show()
    End Sub

    ''' <summary>
    ''' Makes the same shell call as OpenHomepage, but is bound to MenuItem302.
    ''' </summary>
    Private Sub OpenHomepageFromMenu(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem302.Click
        CalendarOptions.ShellExecuteA(Me.Handle.ToInt32(), "open", "http://www.elravex.example", Nothing, Nothing, 0)
    End Sub
    ''' <summary>
    ''' The first assignment replaces NayinText instead of appending to it, so repeated calls
    ''' rebuild the text rather than duplicating it. Columns are aligned with a mix of ASCII spaces
    ''' and full-width spaces, so edits must keep both kinds for the rows to line up in a
    ''' fixed-width view.
    ''' </summary>
    Private Sub LoadReferenceTables()
        BaziChart.NayinText = vbCrLf + "六十甲子纳音表：" + vbCrLf + vbCrLf
        ' Six pairs of lines follow. Each first line lists ten stem-branch pairs and each second
        ' line the five element names, one for each two consecutive pairs, so all sixty pairs
        ' appear in cycle order.
        BaziChart.NayinText = BaziChart.NayinText + "甲子 乙丑    丙寅 丁卯     戊辰 己巳    庚午 辛未    壬申 癸酉" + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "  海中金       炉中火        大林木       路旁土       剑锋金" + vbCrLf + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "甲戌 乙亥    丙子 丁丑     戊寅 己卯    庚辰 辛巳    壬午 癸未" + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "　山头火       涧下水        城头土       白腊金       杨柳木" + vbCrLf + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "甲申 乙酉    丙戌 丁亥     戊子 己丑    庚寅 辛卯    壬辰 癸巳" + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "　泉中水       屋上土        霹雳火       松柏木       常流水" + vbCrLf + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "甲午 乙未    丙申 丁酉     戊戌 己亥 　 庚子 辛丑　  壬寅 癸卯" + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "　沙中金       山下火        平地木　　　 壁上土　　 　金箔金" + vbCrLf + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "甲辰 乙巳　  丙午 丁未　　 戊申 己酉　  庚戌 辛亥　  壬子 癸丑" + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "　佛灯火　　　 天河水　　　　大驿土　　 　钗钏金　 　　桑柘木" + vbCrLf + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "甲寅 乙卯　  丙辰 丁巳　　 戊午 己未　  庚申 辛酉　　壬戌 癸亥" + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "　大溪水　　　 沙中土　　　　天上火　　 　石榴木　　　 大海水" + vbCrLf + vbCrLf + vbCrLf
        ' This heading and the one above are the texts ShowHighlightedChartWindow colours by fixed
        ' lengths, 11 and 8 characters, so renaming either one also means changing the length used
        ' there.
        BaziChart.NayinText = BaziChart.NayinText + "十天干五行生旺死绝表：" + vbCrLf + vbCrLf
        ' Twelve stage names head the columns, and each of the ten stem rows below lists one
        ' branch per stage in the same order; for example, the row for 甲 gives 亥 under the first
        ' stage.
        BaziChart.NayinText = BaziChart.NayinText + "     长生 沐浴 冠带 临官 帝旺 衰 病 死 墓 绝 胎 养" + vbCrLf + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "甲   亥   子   丑   寅   卯   辰 巳 午 未 申 酉 戌" + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "丙   寅   卯   辰   巳   午   未 申 酉 戌 亥 子 丑" + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "戊   寅   卯   辰   巳   午   未 申 酉 戌 亥 子 丑" + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "庚   巳   午   未   申   酉   戌 亥 子 丑 寅 卯 辰" + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "壬   申   酉   戌   亥   子   丑 寅 卯 辰 巳 午 未" + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "乙   午   巳   辰   卯   寅   丑 子 亥 戌 酉 申 未" + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "丁   酉   申   未   午   巳   辰 卯 寅 丑 子 亥 戌" + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "己   酉   申   未   午   巳   辰 卯 寅 丑 子 亥 戌" + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "辛   子   亥   戌   酉   申   未 午 巳 辰 卯 寅 丑" + vbCrLf
        BaziChart.NayinText = BaziChart.NayinText + "癸   卯   寅   丑   子   亥   戌 酉 申 未 午 巳 辰" + vbCrLf
    End Sub
    ''' <summary>
    ''' Combo boxes 6, 5 and 4 match what PromptBirthDate writes. Boxes 2 and 3 take TrueSolarHour
    ''' and TrueSolarMinute here but EnteredHour and EnteredMinute there. Values are assigned to Text by
    ''' implicit conversion.
    ''' </summary>
    Private Sub RefreshPillarTextBoxes()
        ' After a preset these three boxes show the preset's date, because every preset writes
        ' EnteredYear, EnteredMonth and EnteredDay just before building.
        GetComboBox6.Text = BaziChart.EnteredYear
        GetComboBox5.Text = BaziChart.EnteredMonth
        GetComboBox4.Text = BaziChart.EnteredDay
        GetComboBox2.Text = BaziChart.TrueSolarHour
        GetComboBox3.Text = BaziChart.TrueSolarMinute
    End Sub
End Class
