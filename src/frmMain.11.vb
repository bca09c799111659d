' Sets up the main form's date, time and region pickers, and runs printing, page setup and print
' preview for a text control. It also wires the context-menu edit commands, the background color
' and a long list of reading entries. Printing is an event loop over a shared _counter: BeginPrint
' sets it to zero, then each PrintPage call prints from _counter and stores the returned position
' until it reaches the control's TextLength. Context-menu edit items forward to the matching
' main-menu handlers, and the Opening handler enables cut, copy and paste based on the selection
' and the clipboard. Each reading entry passes a display title and a content ID to
' LunarCalendarCalculator.ShowTextbookContent.
Partial Friend Class frmMain
    Inherits Form

    ''' <summary>
    ''' Fills the year, month, day, hour and minute lists with fixed ranges and preselects the
    ''' current local date and time. It then fills the region list and selects the first entry as
    ''' the default. The day list always holds 1 to 31 whatever month is chosen, so the list itself
    ''' does not limit days by month.
    ''' </summary>
    Private Sub PopulateDateAndRegionItems()
        ' Int16 is wide enough because the largest loop bound here is 178.
        Dim i As Int16
        ' Years run from 1882 + 0 = 1882 to 1882 + 178 = 2060, which is 179 entries; widening the
        ' span means changing both the base year and the bound.
        For i = 0 To 178
            GetComboBox6.Items.Add(1882 + i)
        Next
        ' Months 1 to 12: the counter runs 0 to 11 and each item is shifted up by one.
        For i = 0 To 11
            GetComboBox5.Items.Add(1 + i)
        Next
        ' Days 1 to 31, using the same shift by one.
        For i = 0 To 30
            GetComboBox4.Items.Add(1 + i)
        Next
        ' Hours are added unshifted, 0 to 23, which matches the 24-hour value that Hour returns.
        For i = 0 To 23
            GetComboBox2.Items.Add(i)
        Next
        ' Minutes 0 to 59, also unshifted.
        For i = 0 To 59
            GetComboBox3.Items.Add(i)
        Next
        ' The current year, month, day, hour and minute are assigned to Text as numbers, which
        ' Visual Basic converts to strings. July becomes "7", not "07", so the text matches the
        ' unpadded list items added above.
        GetComboBox6.Text = Year(Now())
        GetComboBox5.Text = Month(Now())
        GetComboBox4.Text = (DateAndTime.Day(Now()))
        GetComboBox2.Text = (DateAndTime.Hour(Now()))
        GetComboBox3.Text = (DateAndTime.Minute(Now()))
        '地域
        GetComboBox1.Items.Add("未知地")
        ' The unknown-place item added just before this stays at index 0, followed by 34 regions
        ' in a fixed order; inserting or reordering lines here changes the index of every later
        ' entry.
        GetComboBox1.Items.Add("北京")
        GetComboBox1.Items.Add("上海")
        GetComboBox1.Items.Add("天津")
        GetComboBox1.Items.Add("重庆")
        GetComboBox1.Items.Add("河北")
        GetComboBox1.Items.Add("山西")
        GetComboBox1.Items.Add("河南")
        GetComboBox1.Items.Add("辽宁")
        GetComboBox1.Items.Add("吉林")
        GetComboBox1.Items.Add("黑龙江")
        GetComboBox1.Items.Add("内蒙古")
        GetComboBox1.Items.Add("江苏")
        GetComboBox1.Items.Add("山东")
        GetComboBox1.Items.Add("安徽")
        GetComboBox1.Items.Add("浙江")
        GetComboBox1.Items.Add("福建")
        GetComboBox1.Items.Add("湖北")
        GetComboBox1.Items.Add("湖南")
        GetComboBox1.Items.Add("广东")
        GetComboBox1.Items.Add("广西")
        GetComboBox1.Items.Add("江西")
        GetComboBox1.Items.Add("四川")
        GetComboBox1.Items.Add("海南")
        GetComboBox1.Items.Add("贵州")
        GetComboBox1.Items.Add("云南")
        GetComboBox1.Items.Add("西藏")
        GetComboBox1.Items.Add("陕西")
        GetComboBox1.Items.Add("甘肃")
        GetComboBox1.Items.Add("青海")
        GetComboBox1.Items.Add("宁夏")
        GetComboBox1.Items.Add("新疆")
        GetComboBox1.Items.Add("台湾")
        GetComboBox1.Items.Add("香港")
        GetComboBox1.Items.Add("澳门")
        ' Both region boxes get the unknown-place text as their default. ComboBox0 receives no
        ' items in this method.
        GetComboBox1.Text = "未知地"
        GetComboBox0.Text = "未知地"
        ' The style switches to DropDownList only after the defaults are set; from then on the
        ' user can only choose listed items and cannot type free text.
        GetComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
        GetComboBox0.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub

    ''' <summary>
    ''' Runs at the start of every print job, including the one a preview runs. Each job therefore
    ''' starts again from the first character instead of where the previous job stopped.
    ''' </summary>
    Private Sub ResetPrintPosition(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument.BeginPrint
        _counter = 0
    End Sub
    ''' <summary>
    ''' Called once per page. GetPrintControl.Print receives the start position and the text length,
    ''' and its return value is stored back into _counter as the position where the next page
    ''' resumes. For example, with 5000 characters and 2300 printed on the first page, _counter
    ''' becomes 2300, which is below 5000, so another page is requested.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage
        _counter = GetPrintControl.Print(_counter, GetPrintControl.TextLength, e)
        ' The comparison is strict: a returned position equal to TextLength ends the job, and any
        ' smaller value asks for one more page.
        If _counter < GetPrintControl.TextLength Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the print dialog and prints only when the user confirms; Cancel prints nothing.
    ''' </summary>
    Private Sub OnPrintClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThirdButton.Click
        ' Any exception thrown by the dialog or by printing is shown in a message box instead of
        ' escaping the click handler.
        Try
            If GetPrintDialog.ShowDialog = DialogResult.OK Then
                GetPrintDocument.Print()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Gives the dialog the document and its current default page settings before showing it, so it
    ''' opens with the values now in use. Only on OK are the edited settings assigned back as the
    ''' defaults, which later print and preview calls then use.
    ''' </summary>
    Private Sub OnPageSetupClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        With GetPageSetupDialog
            .Document = GetPrintDocument
            .PageSettings = GetPrintDocument.DefaultPageSettings
        End With
        If GetPageSetupDialog.ShowDialog = DialogResult.OK Then
            GetPrintDocument.DefaultPageSettings = GetPageSetupDialog.PageSettings
        End If
    End Sub


    ''' <summary>
    ''' Builds a preview window for the same document. The preview runs the document's BeginPrint
    ''' and PrintPage events as a print job would, without sending output to a printer.
    ''' </summary>
    Private Sub OnPrintPreviewClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Try
            ' Using disposes the dialog once ShowDialog returns, so each click builds a fresh
            ' window.
            Using fmpv As New PrintPreviewDialog
                fmpv.Document = GetPrintDocument
                ' The window opens at a fixed 400 by 600 size, and its maximize button is turned
                ' off.
                fmpv.Size = New Size(400, 600)
                fmpv.Text = "打印预览窗口"
                fmpv.MaximizeBox = False
                fmpv.ShowDialog()
            End Using
        Catch ex As Exception
            ' Pages are rendered while the preview is shown, so rendering errors are reported here
            ' in the same way as print errors.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each context-menu edit item forwards to a main-menu handler and passes the matching
    ''' main-menu item as sender. The shared handler therefore runs exactly as if that item had been
    ''' clicked, with a new, empty EventArgs.
    ''' </summary>
    Private Sub OnSection1Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem284.Click
        UndoEdit(MenuItem11, New System.EventArgs)
    End Sub
    Private Sub OnSection2Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem285.Click
        ' Cut, copy, paste and select-all follow the same forwarding pattern, with MenuItem12 to
        ' MenuItem15 as senders.
        CutSelection(MenuItem12, New System.EventArgs)
    End Sub
    Private Sub OnSection3Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem286.Click
        CopySelection(MenuItem13, New System.EventArgs)
    End Sub
    Private Sub OnSection4Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem287.Click
        ' Paste goes through the same handler as MenuItem14, whose Enabled state is also refreshed
        ' in UpdateEditMenuState.
        PasteText(MenuItem14, New System.EventArgs)
    End Sub
    Private Sub OnSection5Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem288.Click
        SelectAllText(MenuItem15, New System.EventArgs)
    End Sub
    Private Sub OnSection6Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem289.Click
        ' The analysis-window and font items forward in the same way, with MenuItem16 and
        ' MenuItem17 as senders.
        ShowAnalysisWindow(MenuItem16, New System.EventArgs)
    End Sub
    Private Sub OnSection7Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem290.Click
        ChooseFont(MenuItem17, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Runs each time the context menu opens, so the enabled states reflect the selection and
    ''' clipboard at that moment.
    ''' </summary>
    Private Sub UpdateEditMenuState(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenu0.Opening
        ' Cut and copy are enabled only while some text is selected in the print control.
        If GetPrintControl.SelectedText = "" Then
            GetMenuItem285.Enabled = False
            GetMenuItem286.Enabled = False
        Else
            GetMenuItem285.Enabled = True
            GetMenuItem286.Enabled = True
        End If
        ' Paste stays enabled if the clipboard holds either RTF or plain text, because GetText
        ' returns an empty string for a format that is not present. And evaluates both sides, so
        ' both formats are read every time. Unlike cut and copy, the main-menu paste item
        ' MenuItem14 is updated here too.
        If My.Computer.Clipboard.GetText(TextDataFormat.Rtf) = "" And My.Computer.Clipboard.GetText(TextDataFormat.Text) = "" Then
            GetMenuItem287.Enabled = False
            MenuItem14.Enabled = False
        Else
            GetMenuItem287.Enabled = True
            MenuItem14.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Lets the user pick a color, applies it at once as the print control's background, and copies
    ''' its red, green and blue components into CalendarOptions. Cancel changes nothing.
    ''' </summary>
    Private Sub ChooseBackColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim fmcr As New ColorDialog
        If fmcr.ShowDialog = DialogResult.OK Then
            GetPrintControl.BackColor = fmcr.Color
            CalendarOptions.R = fmcr.Color.R
            CalendarOptions.G = fmcr.Color.G
            CalendarOptions.B = fmcr.Color.B
            ' Each component is written as a separate string value under the same current-user
            ' key. For example, a color of 255, 250, 240 is stored as "255", "250" and "240", so
            ' code reading these values back has to convert three strings.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "BackColor_R", CStr(CalendarOptions.R))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "BackColor_G", CStr(CalendarOptions.G))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "BackColor_B", CStr(CalendarOptions.B))
        End If
    End Sub

    ''' <summary>
    ''' Every reading handler below follows this pattern: it passes a display title and a content ID
    ''' to LunarCalendarCalculator.ShowTextbookContent, which does all the work. Changing an entry
    ''' means changing only these two strings.
    ''' </summary>
    Private Sub OpenYixingchsh(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot14.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "一行禅师天元赋注解"
        book_ID = "yixingchsh"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    ''' <summary>
    ''' This ID starts with a capital letter, unlike the previous one. IDs are passed unchanged, so
    ''' the calculator receives exactly the case written here.
    ''' </summary>
    Private Sub OpenQiongtbj(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot15.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "穷通宝鉴"
        book_ID = "Qiongtbj"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    ''' <summary>
    ''' The six handlers from here share one base ID with the volume number 1 to 6 appended, and
    ''' each is wired to its own numbered menu slot.
    ''' </summary>
    Private Sub OpenYuanhzp1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot17.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "渊海子平卷一"
        book_ID = "yuanhzp1"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenYuanhzp2(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot18.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "渊海子平卷二"
        book_ID = "yuanhzp2"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenYuanhzp3(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot19.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "渊海子平卷三"
        book_ID = "yuanhzp3"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenYuanhzp4(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot20.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "渊海子平卷四"
        book_ID = "yuanhzp4"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenYuanhzp5(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot21.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "渊海子平卷五"
        book_ID = "yuanhzp5"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenYuanhzp6(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot22.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "渊海子平卷六"
        book_ID = "yuanhzp6"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    ''' <summary>
    ''' Four entries with IDs numbered 1 to 4; their titles pair them as two parts of each of two
    ''' sections.
    ''' </summary>
    Private Sub OpenDitiansui1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot24.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "滴天髓 通神论一"
        book_ID = "ditiansui1"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenDitiansui2(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot25.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "滴天髓 通神论二 "
        book_ID = "ditiansui2"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenDitiansui3(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot26.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "滴天髓 六亲论一"
        book_ID = "ditiansui3"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenDitiansui4(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot27.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "滴天髓 六亲论二"
        book_ID = "ditiansui4"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    ''' <summary>
    ''' Three parts with IDs numbered 1 to 3, matching the upper, middle and lower parts named in
    ''' the titles.
    ''' </summary>
    Private Sub OpenQianlmg1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot29.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "千里命稿 上篇"
        book_ID = "Qianlmg1"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenQianlmg2(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot30.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "千里命稿 中篇"
        book_ID = "Qianlmg2"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenQianlmg3(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot31.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "千里命稿 下篇"
        book_ID = "Qianlmg3"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    ''' <summary>
    ''' Part one is wired to a numbered menu slot, while parts two and three are wired to named
    ''' ToolStrip items; the ID numbering continues across both.
    ''' </summary>
    Private Sub OpenZipzhqpzh1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSlot33.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "子平真诠评注 上篇"
        book_ID = "zipzhqpzh1"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenZipzhqpzh2(ByVal sender As Object, ByVal e As System.EventArgs) Handles zipzhqpzh2ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "子平真诠评注 中篇"
        book_ID = "zipzhqpzh2"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenZipzhqpzh3(ByVal sender As Object, ByVal e As System.EventArgs) Handles zipzhqpzh3ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "子平真诠评注 下篇"
        book_ID = "zipzhqpzh3"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    ''' <summary>
    ''' A single-volume entry with its own ID, attached to MenuItem172.
    ''' </summary>
    Private Sub OpenDuanyjj(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem172.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "断验集锦"
        book_ID = "Duanyjj"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    ''' <summary>
    ''' Twelve volume handlers follow, with IDs Sanmth1 to Sanmth12. Volumes 1 to 5 are wired to
    ''' named ToolStrip items, and volumes 6 to 12 to MenuItem102 through MenuItem162, stepping by
    ''' ten.
    ''' </summary>
    Private Sub OpenSanmth1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sanmth1ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "三命通会 卷一"
        book_ID = "Sanmth1"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenSanmth2(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sanmth2ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "三命通会 卷二"
        book_ID = "Sanmth2"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenSanmth3(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sanmth3ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "三命通会 卷三"
        book_ID = "Sanmth3"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenSanmth4(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sanmth4ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "三命通会 卷四"
        book_ID = "Sanmth4"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenSanmth5(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sanmth5ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "三命通会 卷五"
        book_ID = "Sanmth5"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenSanmth6(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem102.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "三命通会 卷六"
        book_ID = "Sanmth6"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenSanmth7(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem112.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "三命通会 卷七"
        book_ID = "Sanmth7"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenSanmth8(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem122.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "三命通会 卷八"
        book_ID = "Sanmth8"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenSanmth9(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem132.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "三命通会 卷九"
        book_ID = "Sanmth9"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenSanmth10(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem142.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "三命通会 卷十"
        book_ID = "Sanmth10"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenSanmth11(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem152.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "三命通会 卷十一"
        book_ID = "Sanmth11"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenSanmth12(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem162.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "三命通会 卷十二"
        book_ID = "Sanmth12"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    ''' <summary>
    ''' The next three entries open reference material rather than book volumes, through the same
    ''' call.
    ''' </summary>
    Private Sub OpenDizhizongbiao(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem03.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "地支总表"
        book_ID = "dizhizongbiao"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWuxingzongbiao(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem04.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "五行总表"
        book_ID = "wuxingzongbiao"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenChuangyy(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem05.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "串宫压运推导诀"
        book_ID = "Chuangyy"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    ''' <summary>
    ''' A run of 26 entries with IDs numbered 1 to 26. The first is a preface and the middle ones
    ''' are chapters, and each chapter's ID number is one more than its chapter number, so chapter
    ''' one opens Wangfengyi2.
    ''' </summary>
    Private Sub OpenWangfengyi1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem09.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "王凤仪言行录（序）"
        book_ID = "Wangfengyi1"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    ''' <summary>
    ''' From here on, only the chapter heading is passed as the title, without the book's name.
    ''' </summary>
    Private Sub OpenWangfengyi2(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi2ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第一章 童年"
        book_ID = "Wangfengyi2"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi3(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi3ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第二章 佣工"
        book_ID = "Wangfengyi3"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi4(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi4ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第三章 实行"
        book_ID = "Wangfengyi4"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi5(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi5ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第四章 明道"
        book_ID = "Wangfengyi5"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi6(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi6ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第五章 讲病齐家"
        book_ID = "Wangfengyi6"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi7(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi7ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第六章 守墓"
        book_ID = "Wangfengyi7"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi8(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi8ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第七章 度世化人"
        book_ID = "Wangfengyi8"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi9(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi9ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第八章 倡办女学"
        book_ID = "Wangfengyi9"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi10(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi10ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第九章 兴学受挫"
        book_ID = "Wangfengyi10"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi11(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi11ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第十章 讲病兴学"
        book_ID = "Wangfengyi11"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi12(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi12ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第十一章 吉林省兴学"
        book_ID = "Wangfengyi12"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi13(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi13ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第十二章 黑龙江省兴学"
        book_ID = "Wangfengyi13"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi14(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi14ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第十三章 兴学大会"
        book_ID = "Wangfengyi14"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi15(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi15ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第十四章 游行讲演团("
        book_ID = "Wangfengyi15"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi16(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi16ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第十五章 贮金立业"
        book_ID = "Wangfengyi16"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi17(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi17ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第十六章 家庭教育研究大会"
        book_ID = "Wangfengyi17"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi18(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi18ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第十七章 崇俭结婚"
        book_ID = "Wangfengyi18"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi19(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi19ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第十八章 北平万国道德总会"
        book_ID = "Wangfengyi19"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi20(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi20ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第十九章 教人行道"
        book_ID = "Wangfengyi20"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi21(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi21ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第二十章 东北立会"
        book_ID = "Wangfengyi21"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi22(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi22ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第二十一章 游行讲道"
        book_ID = "Wangfengyi22"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi23(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi23ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第二十二章 高级班"
        book_ID = "Wangfengyi23"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi24(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi24ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "第二十三章 圣者仪范"
        book_ID = "Wangfengyi24"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    ''' <summary>
    ''' The last two entries pass the same title and differ only in their IDs, Wangfengyi25 and
    ''' Wangfengyi26.
    ''' </summary>
    Private Sub OpenWangfengyi25(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi25ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "王凤仪嘉言录"
        book_ID = "Wangfengyi25"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub
    Private Sub OpenWangfengyi26(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wangfengyi26ToolStripMenuItem.Click
        Dim book_name As String
        Dim book_ID As String
        book_name = "王凤仪嘉言录"
        book_ID = "Wangfengyi26"
        LunarCalendarCalculator.ShowTextbookContent(book_name, book_ID)
    End Sub

    ''' <summary>
    ''' Calls five methods of this form in a fixed order. It has no Handles clause, so it runs only
    ''' when attached with AddHandler or called directly.
    ''' </summary>
    Private Sub OnOpenAllCollectionsClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.AddDate()
        Me.AddDatetime()
        Me.WangqiToolStripMenuItem2()
        Me.DayTimeToolStripMenuItem()
        Me.AddCollection()
    End Sub

End Class
