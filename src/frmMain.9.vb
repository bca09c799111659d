' Holds the main form's menu handlers. The reading-menu handlers each pass a fixed Chinese title
' and a key to LunarCalendarCalculator.ShowTextbookContent. The edit handlers work on the rich
' text control from GetPrintControl; their open and save dialogs share one folder remembered under
' the registry value SavePath. Help, about, personal info and registration each open a dialog, and
' ResetFlags clears BaziChart's display and rule switches. The preset handlers write a stored
' birth record into BaziChart, BirthData and the input box, then call BuildChart.
' BaziChart.IsBuildAborted then decides whether the report is blanked or saved with the pillar
' boxes refreshed.
Friend Partial Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every reading-menu handler down to OpenWuxingysh has this shape: a display title in FileName
    ''' and a key in FilePath, both handed unchanged to LunarCalendarCalculator.ShowTextbookContent.
    ''' Adding an entry takes a menu item, a Handles clause naming it and a key; neither string is
    ''' checked here.
    ''' </summary>
    Public Sub OpenYujingaojue(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSlot2.Click
        Dim FileName As String = "玉井奥诀"
        ' Despite its name, FilePath holds a bare key with no folder or extension; any turning of
        ' it into content happens inside ShowTextbookContent.
        Dim FilePath As String = "yujingaojue"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)
    End Sub

    Public Sub OpenYuzhaoshyzhj(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEntryNine.Click
        Dim FileName As String = "玉照神应真经"
        Dim FilePath As String = "yuzhaoshyzhj"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenZaoweilun(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEntryTwelve.Click
        Dim FileName As String = "造微论"
        Dim FilePath As String = "zaoweilun"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenZengaifu(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEntryThirteen.Click
        Dim FileName As String = "憎爱赋"
        Dim FilePath As String = "zengaifu"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenZhenbaofu(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEntryTwentyTwo.Click
        Dim FileName As String = "真宝赋"
        Dim FilePath As String = "zhenbaofu"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    ''' <summary>
    ''' Which text a menu item opens is fixed only by the Handles clauses on these methods, so
    ''' renaming a menu item in the designer must be matched here or the click stops reaching its
    ''' handler.
    ''' </summary>
    Public Sub OpenZipingjuyaoge(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSlot3.Click
        Dim FileName As String = "子平举要歌"
        Dim FilePath As String = "zipingjuyaoge"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenGanzhitongtige(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSlot1.Click
        Dim FileName As String = "干支同体歌"
        Dim FilePath As String = "ganzhitongtige"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    ''' <summary>
    ''' Keys mix capitalisation (LiuNiangejue here, yujingaojue above); they are passed exactly as
    ''' written, with no case folding anywhere in this form.
    ''' </summary>
    Public Sub OpenLiuNiangejue(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_LiuNiangejue.Click
        Dim FileName As String = "流年歌诀"
        Dim FilePath As String = "LiuNiangejue"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenYucexingge(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_yucexingge.Click
        Dim FileName As String = "预测学论性格篇"
        Dim FilePath As String = "yucexingge"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenLiushiJiaziri(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_jixiongshichen.Click
        Dim FileName As String = "六十甲子日吉凶时辰"
        Dim FilePath As String = "LiushiJiaziri"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenShangdengganzhi(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_riganzhiyl.Click
        Dim FileName As String = "日干支优劣层次"
        Dim FilePath As String = "Shangdengganzhi"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenLunshiergong(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Lunshiergong.Click
        Dim FileName As String = "论十二太岁宫星每年安排法"
        Dim FilePath As String = "lunshiergong"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    ''' <summary>
    ''' Private, unlike most of its neighbours; the Handles clause still connects it to
    ''' Menu_Shierxx, but it cannot be called from outside frmMain.
    ''' </summary>
    Private Sub OpenShierzhuXX(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Shierxx.Click
        Dim FileName As String = "十二主星宿歌诀"
        Dim FilePath As String = "ShierzhuXX"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenMinjian(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSlot12.Click
        Dim FileName As String = "民间命理绝学"
        Dim FilePath As String = "Minjian"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenShiershenjx(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Shiershenjx.Click
        Dim FileName As String = "十二神所主吉凶歌"
        Dim FilePath As String = "Shiershenjx"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenTaishugj(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Taishugj.Click
        Dim FileName As String = "论胎数歌诀"
        Dim FilePath As String = "Taishugj"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenShichengsh(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Shichengsh.Click
        Dim FileName As String = "时辰六亲灵机歌"
        Dim FilePath As String = "Shichengsh"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenSizhuliushen(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_SizhuLiushen.Click
        Dim FileName As String = "四柱六神用法问答"
        Dim FilePath As String = "sizhuliushen"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenJiangmingJJF(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEntrySeven.Click
        Dim FileName As String = "讲命捷径赋"
        Dim FilePath As String = "JiangmingJJF"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenLiushenpian(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Liushenpian.Click
        Dim FileName As String = "六神篇"
        Dim FilePath As String = "Liushenpian"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenYuzhaoDZHJ(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEntryEight.Click
        Dim FileName As String = "玉照定真经"
        Dim FilePath As String = "YuzhaoDZHJ"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenShenqubafa(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Shenqubafa.Click
        Dim FileName As String = "神趣八法"
        Dim FilePath As String = "Shenqubafa"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenYaquanNanming(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEntryFive.Click
        Dim FileName As String = "崖泉男命赋"
        Dim FilePath As String = "YaquanNanming"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenYaquanNvming(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEntrySix.Click
        Dim FileName As String = "崖泉女命赋"
        Dim FilePath As String = "YaquanNvming"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub
    Public Sub OpenSiyandubu(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEntryThree.Click
        Dim FileName As String = "四言独步"
        Dim FilePath As String = "Siyandubu"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenWuyandubu(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEntryFour.Click
        Dim FileName As String = "五言独步"
        Dim FilePath As String = "Wuyandubu"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenLvmzhTanming(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_LvmzhTanming.Click
        Dim FileName As String = "吕蒙正谈命"
        Dim FilePath As String = "LvmzhTanming"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenMinggLnLy(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_MinggLnLy.Click
        Dim FileName As String = "命宫推流年表"
        Dim FilePath As String = "MinggLnLy"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenGaimingfa(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_gaimingfa.Click
        Dim FileName As String = "后天人为改命十六法"
        Dim FilePath As String = "gaimingfa"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenMinglizhengzong(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_minglizhengzong.Click
        Dim FileName As String = "命理正宗金不换断"
        Dim FilePath As String = "minglizhengzong"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenYucebahen(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_yucebahen.Click
        Dim FileName As String = "预测疤痕及部位参考看法"
        Dim FilePath As String = "yucebahen"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenXghunyin(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSlot10.Click
        Dim FileName As String = "性格影响婚姻"
        Dim FilePath As String = "Xghunyin"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenShengchenJX(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSlot9.Click
        Dim FileName As String = "生辰吉凶感应表"
        Dim FilePath As String = "ShengchenJX"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenHunyinHechong(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSlot8.Click
        ' The title keeps its Chinese punctuation, while the key, like every key in this block,
        ' uses only ASCII letters.
        Dim FileName As String = "婚姻六合、六冲歌"
        Dim FilePath As String = "HunyinHechong"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenBuzhidshj(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSlot11.Click
        Dim FileName As String = "不知道时间怎么算命"
        Dim FilePath As String = "Buzhidshj"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    Public Sub OpenSiwangzml(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSlot13.Click
        Dim FileName As String = "死亡在命理中的显现规律初探"
        Dim FilePath As String = "Siwangzml"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub
    Private Sub OpenXiaoerguansha(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem01.Click
        Dim FileName As String = "小儿关煞解释"
        Dim FilePath As String = "Xiaoerguansha"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub
    ''' <summary>
    ''' Last of the reading entries; like OpenShierzhuXX and OpenXiaoerguansha it is Private, yet
    ''' its Handles clause still wires it to MenuItem02.
    ''' </summary>
    Private Sub OpenWuxingysh(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem02.Click
        Dim FileName As String = "五行用事"
        Dim FilePath As String = "Wuxingysh"
        '输入类型:数据文件来源    
        Call LunarCalendarCalculator.ShowTextbookContent(FileName, FilePath)

    End Sub

    '编辑菜单
    Private Sub UpdateEditCommands(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.DropDownOpening
        ' Runs when the edit menu drops down and, through OnSelectionChanged, whenever the
        ' selection moves, so Cut and Copy (MenuItem12, MenuItem13) are enabled only while some
        ' text is selected. Len returns 0 both for an empty string and for Nothing, so either case
        ' disables them.
        If Len(Me.GetPrintControl().SelectedText) = 0 Then
            Me.MenuItem12.Enabled = False
            Me.MenuItem13.Enabled = False
        Else
            Me.MenuItem12.Enabled = True
            Me.MenuItem13.Enabled = True
        End If
        ' These items are switched on every time and no method here disables them; Undo
        ' (MenuItem11) and Paste (MenuItem14) are not touched, so Paste keeps whatever state
        ' CutSelection or CopySelection left.
        Me.MenuItem2.Enabled = True
        Me.MenuItem5.Enabled = True
        Me.MenuItem17.Enabled = True
        Me.MenuItem15.Enabled = True
        Me.MenuItem16.Enabled = True
    End Sub
    ''' <summary>
    ''' Reuses the menu-opening handler so Cut and Copy follow the selection at once, not only when
    ''' the menu is next opened; the sender passed is ignored by UpdateEditCommands.
    ''' </summary>
    Private Sub OnSelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintControl.SelectionChanged
        UpdateEditCommands(Me.GetPrintControl(), New System.EventArgs)
    End Sub
    Public Sub OpenFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dim filename As String
        Dim FilePath As String
        Dim i As Integer
        ' Open flow: show the dialog, store the chosen file's folder under SavePath, then load the
        ' file with the stream type picked from the selected filter.
        Dim openf As New System.Windows.Forms.OpenFileDialog
        With openf
            ' Index 1 is RTF and index 2 is plain text; the load branch below depends on this
            ' order, so reordering the filter would swap the formats.
            .Filter = "RichText Files(*.rtf)|*.rtf|Text files (*.txt)|*.txt"
            .FilterIndex = 1
            ' SavePath is written by both OpenFile and SaveDocument; when that value does not
            ' exist yet, the current working directory is the starting folder.
            .InitialDirectory = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "SavePath", System.IO.Directory.GetCurrentDirectory())
            .Title = "打开文件"
            .ReadOnlyChecked = False
            .ShowReadOnly = True
        End With
        If openf.ShowDialog = Windows.Forms.DialogResult.OK Then
            filename = openf.FileName
            Dim s() As String
            i = 0
            FilePath = ""
            ' The folder is rebuilt by splitting on backslashes and joining every segment but the
            ' last, each followed by a backslash. Example: C:\docs\chart.rtf splits into C:, docs,
            ' chart.rtf; the loop runs for i = 0 and 1 and yields C:\docs\. A name with no
            ' backslash has one segment, so the whole name is stored.
            s = Split(filename, "\")
            If s.Length > 1 Then
                While i < s.Length - 1
                    FilePath += s(i) + "\"
                    i += 1
                End While
            Else
                FilePath = filename
            End If
            ' Written before the load is tried, so a file that then fails to load still moves the
            ' remembered folder.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "SavePath", FilePath)
            Try
                ' The stream type follows the filter the user left selected, not the file's
                ' extension: an .rtf opened under the text filter shows its raw RTF markup, and a
                ' plain file under the RTF filter makes LoadFile throw, which the Catch reports in
                ' a message box.
                If openf.FilterIndex = 1 Then
                    Me.GetPrintControl().LoadFile(filename, RichTextBoxStreamType.RichText)
                Else
                    Me.GetPrintControl().LoadFile(filename, RichTextBoxStreamType.PlainText)
                End If
            Catch ex As System.Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Public Sub SaveDocument(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Empty, so the save dialog opens with no suggested file name.
        Dim filename As String = ""
        Dim openf As New System.Windows.Forms.SaveFileDialog
        With openf
            ' DefaultExt supplies an extension when the typed name has none.
            .DefaultExt = "rtf"
            .FileName = filename
            .Filter = "RichText Files(*.rtf)|*.rtf|Text files (*.txt)|*.txt"
            .FilterIndex = 1
            .InitialDirectory = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "SavePath", System.IO.Directory.GetCurrentDirectory())
            ' The dialog itself asks before replacing an existing file; no other check is made
            ' before SaveFile.
            .OverwritePrompt = True
            .Title = "保存文件"
        End With
        If openf.ShowDialog = Windows.Forms.DialogResult.OK Then
            filename = openf.FileName
            Dim s() As String
            Dim i As Integer = 0
            Dim FilePath As String = ""
            ' Same folder extraction as in OpenFile, so both dialogs read and write the one
            ' SavePath value.
            s = Split(filename, "\")
            If s.Length > 1 Then
                While i < s.Length - 1
                    FilePath += s(i) + "\"
                    i += 1
                End While
            Else
                FilePath = filename
            End If
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "SavePath", FilePath)
            Try
                ' Index 1 writes RTF and keeps formatting; index 2 writes plain text, dropping
                ' fonts and colours set through ChooseFont. Write errors are shown by message
                ' only.
                If openf.FilterIndex = 1 Then
                    Me.GetPrintControl().SaveFile(filename, RichTextBoxStreamType.RichText)
                Else
                    Me.GetPrintControl().SaveFile(filename, RichTextBoxStreamType.PlainText)
                End If
            Catch ex As System.Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Public Sub OpenRelatedForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' The menu item reuses the handler of the button from GetThirdButton, passing that button
        ' as sender, so menu and button run the same code.
        OnPrintClick(Me.GetThirdButton(), New System.EventArgs)
    End Sub

    Public Sub UndoEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        ' Undo, Paste and SelectAll go through a TextBoxBase cast, while Cut and Copy call the
        ' control directly; both reach the same control from GetPrintControl.
        CType(Me.GetPrintControl(), TextBoxBase).Undo()
    End Sub

    Public Sub CutSelection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Me.GetPrintControl().Cut()
        ' Paste is enabled once something has been cut or copied; no method in this form turns it
        ' off again.
        Me.MenuItem14.Enabled = True
    End Sub

    Public Sub CopySelection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Me.GetPrintControl().Copy()
        Me.MenuItem14.Enabled = True
    End Sub

    Public Sub PasteText(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        CType(Me.GetPrintControl(), TextBoxBase).Paste()
    End Sub

    Public Sub SelectAllText(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        CType(Me.GetPrintControl(), TextBoxBase).SelectAll()
    End Sub

    Public Sub ChooseFont(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim myFontDialog As New FontDialog
        myFontDialog.ShowColor = True
        ' The dialog opens with the control's overall Font, not the font of the current selection,
        ' so a selection in another font is not reflected when it appears.
        myFontDialog.Font = Me.GetPrintControl().Font
        If myFontDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Font and colour go to the selection only (or to the insertion point when nothing is
            ' selected); the control's base Font is unchanged. The cast needs GetPrintControl to
            ' return a RichTextBox.
            CType(Me.GetPrintControl(), Windows.Forms.RichTextBox).SelectionFont = myFontDialog.Font
            Me.GetPrintControl().SelectionColor = myFontDialog.Color
        End If
    End Sub
    '帮助菜单
    Public Sub ShowHelpContents(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem282.Click
        Dim csh As String = BaziChart.EmptyText & "\pibazihelp.chm"
        ' The help file shown is whatever HelpNamespace the form's HelpProvider holds.
        Help.ShowHelp(Me, Me.GetHelpProvider().HelpNamespace)
    End Sub
    Public Sub ShowOptionsDialog2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem283.Click
        ' Modal: the handler returns only after the about box closes.
        My.Forms.frmAboutBox.ShowDialog()
    End Sub
    ''' <summary>
    ''' 注册: shows the machine code that frmAboutBox shows and takes a key. Only a key that
    ''' VerifyRegistrationKey accepts registers the program; it is kept beside the machine code,
    ''' where the next start checks it again (the menus open from that start on).
    ''' </summary>
    Public Sub ShowRegisterDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_zhuce.Click
        ' Read from a different registry key than SavePath and Name. When the value is missing,
        ' the string 0 is shown and checked instead.
        Dim machineCode As String = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\ExampleSoft\CalveDor221", "PCNB", "0"))
        ' Trim drops spaces around a pasted key; Cancel and a blank entry both give an empty
        ' string, which leaves the method below without a message.
        Dim keyText As String = Trim(InputBox("机器码：" & machineCode & vbCrLf & vbCrLf & "请输入注册码：", "注册"))
        If keyText = "" Then Exit Sub
        If BaziChart.VerifyRegistrationKey(machineCode, keyText) Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\ExampleSoft\CalveDor221", "RegKey", keyText)
            ' Set for the running session as well as stored, though the message still asks for a
            ' restart.
            CalendarOptions.IsRegistered = True
            MsgBox("注册成功，请重新启动本软件。")
        Else
            MsgBox("注册码不对，请重新输入。")
        End If
    End Sub
    Private Sub LoadUserName()
        ' Uses the Name value when present; otherwise the Windows account name from
        ' Environment.UserName fills BaziChart.LeftPaddingText.
        BaziChart.LeftPaddingText = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\renvario .net\CalveDor221", "Name", Environment.UserName)
    End Sub
    Public Sub ShowInfoDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem262.Click
        My.Forms.frmPersonalInfo.ShowDialog()
    End Sub
    ''' <summary>
    ''' Turns off the Show flags listed below and the UseAltRule38 through UseAltRule72 flags. The
    ''' report options that LoadSettingsFromRegistry reads, and IsBuildAborted, which the preset
    ''' loaders branch on, are not touched here.
    ''' </summary>
    Private Sub ResetFlags()
        ' 38 Show flags are cleared in this block; a Show flag added to BaziChart is not reset
        ' unless it is added here too.
        BaziChart.ShowHeaderRow = False
        BaziChart.ShowHolidays = False
        BaziChart.ShowFooterRow = False
        BaziChart.ShowBorders = False
        BaziChart.ShowGridLines = False
        BaziChart.ShowShading = False
        BaziChart.ShowAuspiciousDays = False
        BaziChart.ShowInauspiciousDays = False
        BaziChart.ShowTaboos = False
        BaziChart.ShowGoodGods = False
        BaziChart.ShowEvilGods = False
        BaziChart.ShowFiveElements = False
        BaziChart.ShowTwentyEightMansions = False
        BaziChart.ShowNayin = False
        BaziChart.ShowXunKong = False
        BaziChart.ShowHiddenStems = False
        BaziChart.ShowTenGods = False
        BaziChart.ShowChong = False
        BaziChart.ShowSha = False
        BaziChart.ShowPengZu = False
        BaziChart.ShowLifeStage = False
        BaziChart.ShowFetalGod = False
        BaziChart.ShowDrawing = False
        BaziChart.ShowMonthOfficer = False
        BaziChart.ShowDayOfficer = False
        BaziChart.ShowStarOfDay = False
        BaziChart.ShowHourStems = False
        BaziChart.ShowHourBranches = False
        BaziChart.ShowNoonTime = False
        BaziChart.ShowSolarTime = False
        BaziChart.ShowEclipse = False
        BaziChart.ShowMoonPhase = False
        BaziChart.ShowYearNumber = False
        BaziChart.ShowAgeMarker = False
        BaziChart.ShowBirthHour = False
        BaziChart.ShowFortune = False
        BaziChart.ShowLuckyColor = False
        BaziChart.ShowLuckyDirection = False
        ' 35 rule flags, UseAltRule38 through UseAltRule72, with no number skipped; the blank
        ' lines inside the run change nothing.
        BaziChart.UseAltRule38 = False
        BaziChart.UseAltRule39 = False
        BaziChart.UseAltRule40 = False
        BaziChart.UseAltRule41 = False
        BaziChart.UseAltRule42 = False
        BaziChart.UseAltRule43 = False
        BaziChart.UseAltRule44 = False
        BaziChart.UseAltRule45 = False
        BaziChart.UseAltRule46 = False
        BaziChart.UseAltRule47 = False
        BaziChart.UseAltRule48 = False
        BaziChart.UseAltRule49 = False
        BaziChart.UseAltRule50 = False
        BaziChart.UseAltRule51 = False
        BaziChart.UseAltRule52 = False
        BaziChart.UseAltRule53 = False
        BaziChart.UseAltRule54 = False
        BaziChart.UseAltRule55 = False

        BaziChart.UseAltRule56 = False
        BaziChart.UseAltRule57 = False
        BaziChart.UseAltRule58 = False
        BaziChart.UseAltRule59 = False
        BaziChart.UseAltRule60 = False
        BaziChart.UseAltRule61 = False
        BaziChart.UseAltRule62 = False
        BaziChart.UseAltRule63 = False
        BaziChart.UseAltRule64 = False
        BaziChart.UseAltRule65 = False
        BaziChart.UseAltRule66 = False
        BaziChart.UseAltRule67 = False
        BaziChart.UseAltRule68 = False
        BaziChart.UseAltRule69 = False

        BaziChart.UseAltRule70 = False
        BaziChart.UseAltRule71 = False
        BaziChart.UseAltRule72 = False


    End Sub

    Public Sub ShowToolsDialog(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the default instance of frmAllEvents modally. With no Handles clause, this runs
        ' only when attached to an event or called by name.
        My.Forms.frmAllEvents.ShowDialog()
    End Sub

    Public Sub ShowExportDialog(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same pattern for FrmDzDp. A form shown with ShowDialog is hidden, not disposed, when
        ' closed, so the default instance keeps its state between showings.
        My.Forms.FrmDzDp.ShowDialog()
    End Sub

    Public Sub LoadPresetJiangKun(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        '..按性别传递内存数据 
        BaziChart.Gender2 = "男"
        ' Every preset passes a solar-calendar date (阳) that is not a leap month (否); only gender,
        ' date, time and name differ between presets.
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        ' Year, month and day go to BaziChart while hour and minute go to BirthData. All of them
        ' are assigned before BuildChart runs, so no field is left over from an earlier chart.
        BaziChart.EnteredYear = 1950
        BaziChart.EnteredMonth = 10
        BaziChart.EnteredDay = 20
        BirthData.BirthHour = 2
        BirthData.BirthMinute = 10
        ' Every preset raises _isActive before the build; none of these methods clears it
        ' afterwards.
        Me._isActive = True

        ' The name goes into the input text box rather than a BaziChart field, and is filled
        ' before BuildChart runs.
        Me.GetInputTextBox().Text = "姜昆"
        Call BuildChart()
        ' IsBuildAborted is read only after BuildChart has run. When it is True, the report is
        ' emptied, and the highlighted save and the pillar refresh are skipped.
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    Public Sub LoadPresetFanZhiyi(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        ' Same sequence as LoadPresetJiangKun; only the literal birth values and the name differ.
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1969
        BaziChart.EnteredMonth = 11
        BaziChart.EnteredDay = 6
        BirthData.BirthHour = 8
        BirthData.BirthMinute = 30
        Me._isActive = True
        Me.GetInputTextBox().Text = "范志毅"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    Public Sub LoadPresetNieEr(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1912
        BaziChart.EnteredMonth = 2
        BaziChart.EnteredDay = 15
        ' BirthHour uses a 24-hour clock: 12 with minute 30 is half past noon, and 0 elsewhere
        ' means just after midnight.
        BirthData.BirthHour = 12
        BirthData.BirthMinute = 30
        Me._isActive = True
        Me.GetInputTextBox().Text = "聂耳"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    Public Sub LoadPresetMaoZedong(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1893
        BaziChart.EnteredMonth = 12
        BaziChart.EnteredDay = 26
        BirthData.BirthHour = 8
        BirthData.BirthMinute = 30
        Me._isActive = True
        Me.GetInputTextBox().Text = "毛泽东"
        ' Only this preset and LoadPresetDengXiaoping set IsPresetMode before the build; the
        ' others leave it as they find it.
        CalendarOptions.IsPresetMode = True
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
            ' IsPresetMode is restored from _cachedHintText only on this branch. When the
            ' IsBuildAborted branch runs, IsPresetMode stays True after this preset.
            CalendarOptions.IsPresetMode = _cachedHintText
        End If
    End Sub

    Public Sub LoadPresetDengXiaoping(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1904
        BaziChart.EnteredMonth = 8
        BaziChart.EnteredDay = 22
        ' Hour 0 with minute 20 is the earliest time among the presets, twenty minutes past
        ' midnight.
        BirthData.BirthHour = 0
        BirthData.BirthMinute = 20
        Me._isActive = True
        Me.GetInputTextBox().Text = "邓小平"
        CalendarOptions.IsPresetMode = True
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
            ' Restored only on this branch. On the IsBuildAborted branch, IsPresetMode is left
            ' True.
            CalendarOptions.IsPresetMode = _cachedHintText
        End If
    End Sub

    Public Sub LoadPresetShaoLizi(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1882
        BaziChart.EnteredMonth = 12
        BaziChart.EnteredDay = 7
        BirthData.BirthHour = 16
        BirthData.BirthMinute = 30
        Me._isActive = True
        Me.GetInputTextBox().Text = "邵力子"
        ' No Try surrounds the build in any preset; an exception from BuildChart leaves the method
        ' before IsBuildAborted is read, so neither branch runs.
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub
    Public Sub LoadPresetPuyi(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1906
        BaziChart.EnteredMonth = 2
        BaziChart.EnteredDay = 7
        BirthData.BirthHour = 12
        BirthData.BirthMinute = 30
        Me._isActive = True
        Me.GetInputTextBox().Text = "溥仪"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    Public Sub LoadPresetLinBiao(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1907
        BaziChart.EnteredMonth = 12
        BaziChart.EnteredDay = 7
        BirthData.BirthHour = 7
        BirthData.BirthMinute = 10
        Me._isActive = True
        Me.GetInputTextBox().Text = "林彪"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    Public Sub LoadPresetZhuBoshi(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1957
        BaziChart.EnteredMonth = 9
        BaziChart.EnteredDay = 22
        BirthData.BirthHour = 10
        BirthData.BirthMinute = 30
        Me._isActive = True
        Me.GetInputTextBox().Text = "朱博士"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    Public Sub LoadPresetRuanLingyu(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click

        ' Gender2 is 女 here and in LoadPresetDengLijun, LoadPresetHuDie and LoadPresetDaiAnna;
        ' every other preset uses 男.
        BaziChart.Gender2 = "女"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1910
        BaziChart.EnteredMonth = 6
        BaziChart.EnteredDay = 3
        BirthData.BirthHour = 20
        BirthData.BirthMinute = 10
        Me._isActive = True
        Me.GetInputTextBox().Text = "阮玲玉"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    Public Sub LoadPresetLiGuangyao(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1923
        BaziChart.EnteredMonth = 9
        BaziChart.EnteredDay = 16
        BirthData.BirthHour = 4
        BirthData.BirthMinute = 30
        Me._isActive = True
        Me.GetInputTextBox().Text = "李光耀"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    Public Sub LoadPresetDengLijun(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        BaziChart.Gender2 = "女"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1954
        BaziChart.EnteredMonth = 1
        BaziChart.EnteredDay = 29
        BirthData.BirthHour = 2
        BirthData.BirthMinute = 30
        Me._isActive = True
        Me.GetInputTextBox().Text = "邓丽君"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    Public Sub LoadPresetYanXishan(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1883
        BaziChart.EnteredMonth = 10
        BaziChart.EnteredDay = 8
        ' Hour 22 is the latest hour used by any preset; every preset's minute is 10, 20 or 30.
        BirthData.BirthHour = 22
        BirthData.BirthMinute = 20
        Me._isActive = True
        Me.GetInputTextBox().Text = "阎锡山"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    Public Sub LoadPresetHuDie(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        BaziChart.Gender2 = "女"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1903
        BaziChart.EnteredMonth = 3
        BaziChart.EnteredDay = 26
        BirthData.BirthHour = 2
        BirthData.BirthMinute = 20
        Me._isActive = True
        Me.GetInputTextBox().Text = "胡蝶"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    Public Sub LoadPresetZhangXueliang(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1901
        BaziChart.EnteredMonth = 6
        BaziChart.EnteredDay = 3
        BirthData.BirthHour = 0
        BirthData.BirthMinute = 30
        Me._isActive = True
        Me.GetInputTextBox().Text = "张学良"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    Public Sub LoadPresetHuShi(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1891
        BaziChart.EnteredMonth = 12
        BaziChart.EnteredDay = 17
        BirthData.BirthHour = 14
        BirthData.BirthMinute = 20
        Me._isActive = True
        Me.GetInputTextBox().Text = "胡适"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    Public Sub LoadPresetSunChuanfang(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1885
        BaziChart.EnteredMonth = 4
        BaziChart.EnteredDay = 17
        BirthData.BirthHour = 18
        BirthData.BirthMinute = 10
        Me._isActive = True
        Me.GetInputTextBox().Text = "孙传芳"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    Public Sub LoadPresetBillGates(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1955
        BaziChart.EnteredMonth = 10
        BaziChart.EnteredDay = 29
        BirthData.BirthHour = 22
        BirthData.BirthMinute = 20
        Me._isActive = True
        Me.GetInputTextBox().Text = "比尔盖茨"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    Public Sub LoadPresetWangJingwei(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1883
        BaziChart.EnteredMonth = 5
        BaziChart.EnteredDay = 4
        BirthData.BirthHour = 10
        BirthData.BirthMinute = 10
        Me._isActive = True
        Me.GetInputTextBox().Text = "汪精卫"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    Public Sub LoadPresetZhouEnlai(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem39.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1898
        BaziChart.EnteredMonth = 3
        BaziChart.EnteredDay = 5
        BirthData.BirthHour = 12
        BirthData.BirthMinute = 10
        Me._isActive = True
        Me.GetInputTextBox().Text = "周恩来"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    Public Sub LoadPresetCaiE(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem40.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1882
        BaziChart.EnteredMonth = 2
        BaziChart.EnteredDay = 22
        BirthData.BirthHour = 6
        BirthData.BirthMinute = 30
        Me._isActive = True
        Me.GetInputTextBox().Text = "蔡锷"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    Public Sub LoadPresetZhuZiqing(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem42.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1898
        BaziChart.EnteredMonth = 11
        BaziChart.EnteredDay = 22
        BirthData.BirthHour = 4
        BirthData.BirthMinute = 10
        Me._isActive = True
        Me.GetInputTextBox().Text = "朱自清"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    ''' <summary>
    ''' Private and parameterless, so no menu click reaches it through a Handles clause; it runs
    ''' only when called by name, and then follows the same build sequence as the menu presets.
    ''' </summary>
    Private Sub LoadPresetLeiFeng()
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1940
        BaziChart.EnteredMonth = 12
        BaziChart.EnteredDay = 19
        BirthData.BirthHour = 2
        BirthData.BirthMinute = 10
        Me._isActive = True
        Me.GetInputTextBox().Text = "雷锋"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    Public Sub LoadPresetDaiAnna(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem44.Click
        BaziChart.Gender2 = "女"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1961
        BaziChart.EnteredMonth = 7
        BaziChart.EnteredDay = 1
        BirthData.BirthHour = 18
        BirthData.BirthMinute = 20
        Me._isActive = True
        Me.GetInputTextBox().Text = "戴安娜"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            ' SaveHighlightedReport runs before RefreshPillarTextBoxes in every preset, so a
            ' change to this tail in one preset needs copying to all of them to keep their
            ' behaviour alike.
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

    Public Sub LoadPresetPanHannian(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem45.Click
        BaziChart.Gender2 = "男"
        BaziChart.CalendarTypeText = "阳"
        BaziChart.LeapMonthText = "否"
        BaziChart.EnteredYear = 1906
        BaziChart.EnteredMonth = 1
        BaziChart.EnteredDay = 12
        BirthData.BirthHour = 17
        BirthData.BirthMinute = 20
        Me._isActive = True
        Me.GetInputTextBox().Text = "潘汉年"
        Call BuildChart()
        If BaziChart.IsBuildAborted = True Then
            Me.GetPrintControl().Text = ""
        Else
            Call SaveHighlightedReport()
            Call RefreshPillarTextBoxes()
        End If
    End Sub

End Class
